' Shared helpers that walk a group box's control tree and clear, lock, or enable or disable the
' editors inside it. Each recursive walker handles a control's children before the control itself,
' then picks the action by matching the runtime type name as an exact string. Members such as
' Value, ValueID, ValueLock and ValueEnabled are reached through late binding on each control.
' Read-only changes first capture the control's editable back colour and then reuse it as the
' read-only colour, so the look stays the same.
Imports System.Windows.Forms

Public Class C_Layout

    ''' <summary>
    ''' Makes a DevExpress TextEdit read-only or editable, and takes it out of focus when disabled,
    ''' without changing its colour.
    ''' </summary>
    Public Shared Sub EnableTextEdit(ctrl As DevExpress.XtraEditors.TextEdit, bolEnabled As Boolean)
        ' ReadOnly is cleared first so that BackColor returns the editable colour; that colour is
        ' then reused as the read-only appearance.
        ctrl.ReadOnly = False
        Dim c As Color = ctrl.BackColor
        ctrl.ReadOnly = Not bolEnabled
        ctrl.Properties.AllowFocused = bolEnabled
        ctrl.Properties.AppearanceReadOnly.BackColor = c
    End Sub

    ''' <summary>
    ''' Both group box variants share one walker, so the DevExpress GroupControl and the WinForms
    ''' GroupBox get the same type handling.
    ''' </summary>
    Public Shared Sub EnabledGroupBoxDX(Enabled As Boolean, gc As DevExpress.XtraEditors.GroupControl)
        EnabledGBRecursive(Enabled, gc.Controls)
    End Sub

    Public Shared Sub EnabledGroupBox(Enabled As Boolean, gb As GroupBox)
        EnabledGBRecursive(Enabled, gb.Controls)
    End Sub

    Public Shared Sub ClearGroupBoxControlsValue(gc As DevExpress.XtraEditors.GroupControl)
        ClearControlsValueRecursive(gc.Controls)
    End Sub

    Private Shared Sub ClearControlsValueRecursive(ctrlCol As Windows.Forms.Control.ControlCollection)
        For Each ctrl In ctrlCol
            ' The descent into children comes before the type test, so the inner controls of a
            ' matched editor are visited before the editor itself.
            If ctrl.Controls.count <> 0 Then ClearControlsValueRecursive(ctrl.Controls)
            Dim ctrlType As String = ctrl.GetType.Name
            Select Case ctrlType
                ' The match is on the exact class name, so a subclass with a different name is
                ' skipped.
                Case "ucDate", "ucDateGALBEVIK", "ucNumber", "ucNumberGALBEVIK", "ucText", "ucTextGALBEVIK", "ucRTF", "ucRTFRLP", "MidetorTextEdit", "MidetorNumberEdit", "MidetorRtfEdit", "MidetorDateEdit"
                    ctrl.Value = ""
                ' Help editors hold three values, and all three are blanked together.
                Case "ucHelp", "ucHelpGALBEVIK", "MidetorHelpEdit"
                    ctrl.Value = ""
                    ctrl.ValueID = ""
                    ctrl.ValueLong = ""
                Case "ucCheckbox", "ucCheckboxGALBEVIK", "MidetorCheckEdit"
                    ctrl.ValueChecked = False
                ' A TimeEdit is cleared directly because it exposes no Value member. Its Text is
                ' blanked both before and after its EditValue is set to Nothing.
                Case "TimeEdit" ' DX non gestiti da interfaccia ucInterface (collegana con BinDValue  e parsing MidetorParserControls)
                    Dim c As DevExpress.XtraEditors.TimeEdit
                    c = ctrl
                    c.Text = ""
                    CType(c, DevExpress.XtraEditors.BaseEdit).EditValue = Nothing
                    c.Text = ""
            End Select
        Next
    End Sub


    Public Shared Sub LockedGroupBoxDX(Locked As Boolean, gc As DevExpress.XtraEditors.GroupControl)
        LockedControlsValueRecursive(Locked, gc.Controls)
    End Sub
    Private Shared Sub LockedControlsValueRecursive(Locked As Boolean, ctrlCol As Windows.Forms.Control.ControlCollection)
        For Each ctrl In ctrlCol
            If ctrl.Controls.count <> 0 Then LockedControlsValueRecursive(Locked, ctrl.Controls)
            Dim ctrlType As String = ctrl.GetType.Name
            Select Case ctrlType
                ' Only these six type names are locked; the GALBEVIK and Midetor variants keep their
                ' state.
                Case "ucDate", "ucNumber", "ucText", "ucRTF", "ucHelp", "ucCheckbox"
                    ctrl.ValueLock = Locked
            End Select
        Next
    End Sub

    Private Shared Sub EnabledGBRecursive(Enabled As Boolean, ctrlCol As Windows.Forms.Control.ControlCollection)
        For Each ctrl In ctrlCol
            If ctrl.Controls.count <> 0 Then EnabledGBRecursive(Enabled, ctrl.Controls)
            Dim ctrlType As String = ctrl.GetType.Name
            Select Case ctrlType
                ' ucPathChooser is handled only here; the clear and lock walkers do not match it.
                Case "ucDate", "ucHelp", "ucNumber", "ucText", "ucCheckbox", "ucCheckboxGALBEVIK", "ucRTF", "ucPathChooser", _
                     "ucDateGALBEVIK", "ucHelpGALBEVIK", "ucNumberGALBEVIK", "ucTextGALBEVIK", "ucRTFRLP", "MidetorRtfEdit", "MidetorDateEdit", "MidetorTextEdit", _
                     "MidetorHelpEdit", "MidetorNumberEdit", "MidetorCheckEdit"
                    ctrl.ValueEnabled = Enabled
                ' The empty cases for LabelControl, TextBoxMaskBox and TextEdit leave those
                ' controls unchanged.
                Case "LabelControl"
                Case "TextBoxMaskBox"

                Case "TextEdit"
                Case "ToggleSwitch"
                    ' A ToggleSwitch is toggled through ReadOnly, not Enabled.
                    CType(ctrl, DevExpress.XtraEditors.ToggleSwitch).Properties.ReadOnly = Not Enabled
                Case "MemoEdit"
                    ' AndAlso binds tighter than OrElse, so this tests a grandparent of ucRTF or
                    ' MidetorRtfEdit; such a MemoEdit is left untouched here.
                    If Not IsNothing(ctrl.parent) AndAlso
                        Not IsNothing(ctrl.parent.parent) AndAlso ctrl.parent.parent.GetType.Name = "ucRTF" OrElse
                        Not IsNothing(ctrl.parent) AndAlso
                        Not IsNothing(ctrl.parent.parent) AndAlso ctrl.parent.parent.GetType.Name = "MidetorRtfEdit" Then
                        ' caso da cartella MidetorRtfEdit
                    Else
                        CType(ctrl, DevExpress.XtraEditors.MemoEdit).Enabled = Enabled
                    End If
                Case "TimeEdit" ' DX non gestiti da interfaccia ucInterface (collegata con BinDValue e parsing MidetorParserControls)
                    Dim dtp As DevExpress.XtraEditors.TimeEdit
                    dtp = ctrl
                    Dim c As Color

                    ' This uses the same colour-capture order as EnableTextEdit: ReadOnly is
                    ' cleared, the colour is read, then the new state is applied.
                    CType(dtp, DevExpress.XtraEditors.BaseEdit).ReadOnly = False
                    c = dtp.BackColor

                    CType(dtp, DevExpress.XtraEditors.BaseEdit).ReadOnly = Not Enabled

                    dtp.Properties.AllowFocused = Enabled
                    dtp.Properties.AppearanceReadOnly.BackColor = c
            End Select
        Next
    End Sub

End Class
