' Shared helpers that enable, lock or clear the editors inside a group container by walking its
' control collection recursively. Each public entry point hands the container's Controls to a
' private recursive walker. The walker visits a control's children before the control itself, then
' picks an action by the control's exact runtime type name. Most actions are late-bound calls to
' properties such as Value, ValueEnabled or ValueLock that the named custom controls expose, so a
' type whose name is not listed is skipped.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class C_Layout

    ''' <summary>
    ''' Makes the editor read-only and unfocusable when bolEnabled is False. ReadOnly is cleared
    ''' first so BackColor is read in the editable state. That colour is then copied into
    ''' AppearanceReadOnly, so the background looks the same in either final state.
    ''' </summary>
    Public Shared Sub EnableTextEdit(ByVal ctrl As TextEdit, ByVal bolEnabled As Boolean)
        ctrl.ReadOnly = False
        Dim BackColor = ctrl.BackColor
        ctrl.ReadOnly = Not bolEnabled
        ctrl.Properties.AllowFocused = bolEnabled
        ctrl.Properties.AppearanceReadOnly.BackColor = BackColor
    End Sub

    ''' <summary>
    ''' Enables or disables each recognised editor nested anywhere in the group control; the frame
    ''' itself is not changed.
    ''' </summary>
    Public Shared Sub EnabledGroupBoxDX(ByVal Enabled As Boolean, ByVal gc As DevExpress.XtraEditors.GroupControl)
        EnabledGBRecursive(Enabled, gc.Controls)
    End Sub

    ''' <summary>
    ''' Same walk as EnabledGroupBoxDX, for a standard WinForms GroupBox.
    ''' </summary>
    Public Shared Sub EnabledGroupBox(ByVal Enabled As Boolean, ByVal gb As System.Windows.Forms.GroupBox)
        EnabledGBRecursive(Enabled, gb.Controls)
    End Sub

    ''' <summary>
    ''' Empties the values of recognised nested editors without changing their enabled or locked
    ''' state.
    ''' </summary>
    Public Shared Sub ClearGroupBoxControlsValue(gc As GroupControl)
        ClearControlsValueRecursive(gc.Controls)
    End Sub

    Private Shared Sub ClearControlsValueRecursive(ctrlCol As System.Windows.Forms.Control.ControlCollection)
        For Each obj In ctrlCol
            ' Children are cleared before the control itself, so a custom control that holds other
            ' editors is reached at both levels.
            If obj.Controls.count <> 0 Then
                ClearControlsValueRecursive(obj.Controls)
            End If
            ' Matching is on the exact type name, so a subclass with another name falls through
            ' and keeps its value.
            Select Case obj.GetType.Name
                Case "ucDate", "ucDateGALBEVIK"
                    obj.Value = ""
                Case "ucNumber", "ucNumberGALBEVIK"
                    obj.Value = ""
                Case "ucText", "ucTextGALBEVIK"
                    obj.Value = ""
                Case "ucRTF", "ucRTFRLP"
                    obj.Value = ""
                Case "MidetorTextEdit"
                    obj.Value = ""
                Case "MidetorNumberEdit"
                    obj.Value = ""
                Case "MidetorRtfEdit"
                    obj.Value = ""
                Case "MidetorDateEdit"
                    obj.Value = ""
                ' Help editors hold three values, and all three are emptied so the ID and long
                ' value do not outlive a blank Value.
                Case "ucHelp", "ucHelpGALBEVIK"
                    obj.Value = ""
                    obj.ValueID = ""
                    obj.ValueLong = ""
                Case "MidetorHelpEdit"
                    obj.Value = ""
                    obj.ValueID = ""
                    obj.ValueLong = ""
                Case "ucCheckbox", "ucCheckboxGALBEVIK"
                    obj.ValueChecked = False
                Case "MidetorCheckEdit"
                    obj.ValueChecked = False
                ' Time editors are cleared through both Text and EditValue, ending with Text set
                ' to empty.
                Case "TimeEdit"
                    CType(obj, BaseEdit).Text = ""
                    CType(obj, TimeEdit).EditValue = Nothing
                    CType(obj, TimeEdit).Text = ""
            End Select
        Next
    End Sub

    Public Shared Sub LockedGroupBoxDX(ByVal Locked As Boolean, ByVal gc As DevExpress.XtraEditors.GroupControl)
        LockedControlsValueRecursive(Locked, gc.Controls)
    End Sub

    Private Shared Sub LockedControlsValueRecursive(ByVal Locked As Boolean, ByVal ctrlCol As System.Windows.Forms.Control.ControlCollection)
        For Each obj In ctrlCol
            If obj.Controls.count <> 0 Then
                LockedControlsValueRecursive(Locked, obj.Controls)
            End If
            Select Case obj.GetType.Name
                ' Only these six names get ValueLock. The GALBEVIK, RTFRLP and Midetor variants
                ' handled elsewhere in this class do not match here and keep their lock state.
                Case "ucDate", "ucNumber", "ucText", "ucRTF", "ucHelp", "ucCheckbox"
                    obj.ValueLock = Locked
            End Select
        Next
    End Sub

    Private Shared Sub EnabledGBRecursive(ByVal Enabled As Boolean, ByVal ctrlCol As System.Windows.Forms.Control.ControlCollection)
        For Each obj In ctrlCol
            ' Recursion comes first, so nested editors are switched even when their container
            ' matches no case below.
            If obj.Controls.count <> 0 Then
                EnabledGBRecursive(Enabled, obj.Controls)
            End If
            Select Case obj.GetType.Name
                Case "ucDate", "ucHelp", "ucNumber", "ucText", "ucCheckbox", "ucCheckboxGALBEVIK", "ucRTF", "ucPathChooser", "ucDateGALBEVIK", "ucHelpGALBEVIK", "ucNumberGALBEVIK", "ucTextGALBEVIK", "ucRTFRLP", "MidetorRtfEdit", "MidetorDateEdit", "MidetorTextEdit", "MidetorHelpEdit", "MidetorNumberEdit", "MidetorCheckEdit"
                    obj.ValueEnabled = Enabled
                ' Labels, mask boxes and plain TextEdit controls are matched only so that they are
                ' left untouched instead of reaching Case Else.
                Case "LabelControl"
                Case "TextBoxMaskBox"
                Case "TextEdit"
                Case "ToggleSwitch"
                    ' A toggle switch is made read-only rather than disabled.
                    CType(obj, ToggleSwitch).Properties.ReadOnly = Not Enabled
                Case "MemoEdit"
                    ' Memo editors whose grandparent is ucRTF or MidetorRtfEdit are left alone,
                    ' because that outer control is already switched through ValueEnabled. The
                    ' recursion reaches these inner memos as well.
                    If Not IsNothing(obj.parent) AndAlso Not IsNothing(obj.parent.parent) AndAlso obj.parent.parent.GetType.Name = "ucRTF" OrElse Not IsNothing(obj.parent) AndAlso Not IsNothing(obj.parent.parent) AndAlso obj.parent.parent.GetType.Name = "MidetorRtfEdit" Then
                    Else
                        CType(obj, MemoEdit).Enabled = Enabled
                    End If
                ' Same colour-keeping steps as EnableTextEdit, applied to a time editor.
                Case "TimeEdit"
                    CType(obj, TimeEdit).ReadOnly = False
                    Dim BackColor = CType(obj, TimeEdit).BackColor
                    CType(obj, TimeEdit).ReadOnly = Not Enabled
                    CType(obj, TimeEdit).Properties.AllowFocused = Enabled
                    CType(obj, TimeEdit).Properties.AppearanceReadOnly.BackColor = BackColor
                ' Uses TypeOf rather than the name, so TimeSpanEdit and any class derived from it
                ' are switched. Unlike the TimeEdit case, the read-only background colour is not
                ' kept.
                Case Else
                    If TypeOf obj Is TimeSpanEdit Then
                        Dim ts = CType(obj, TimeSpanEdit)
                        ts.ReadOnly = Not Enabled
                        ts.Properties.AllowFocused = Enabled
                    End If
            End Select
        Next
    End Sub

End Class
