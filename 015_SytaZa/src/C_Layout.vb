' Shared helpers that change the state of editor controls on a form. One enables or disables a
' single text editor while keeping its background color. Others walk every control nested in a
' group box to enable, clear or lock it. The clear and lock walkers use late binding on Object and
' dispatch by the runtime type's simple name, so only the listed names are touched and every other
' control is skipped. Each walk handles a control's children before the control itself.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class C_Layout


    Private Shared Function gvPopupMenuShowing(ByVal e As Object, ByVal value As Object) As Object

        ' Passes both arguments to C_GridDX.AllMenuInVisible and returns the second argument
        ' unchanged.
        C_GridDX.AllMenuInVisible(e, value)
        Return value

    End Function


    Public Shared Sub EnableTextEdit(ByVal pTextEditDx As DevExpress.XtraEditors.TextEdit, ByVal pEnabled As Boolean)
        pTextEditDx.ReadOnly = False ' allow grey color on disabled readonly properties
        ' The color is read while the editor is editable and then stored as its read-only
        ' background. A disabled editor therefore shows the same back color as an enabled one.
        Dim color = pTextEditDx.BackColor


        pTextEditDx.ReadOnly = Not pEnabled
        ' Turning focus off keeps a disabled editor out of tab and click focus.
        pTextEditDx.Properties.AllowFocused = pEnabled
        pTextEditDx.Properties.AppearanceReadOnly.BackColor = color

    End Sub

    ''' <summary>
    ''' Enabled/disabled porperties of controls inside GroupBox
    ''' </summary>
    ''' <param name="pEnabled"></param>
    ''' <param name="pGc"></param>
    ''' <remarks></remarks>
    Public Shared Sub EnabledGroupBoxDX(ByVal pEnabled As Boolean, ByVal pGc As DevExpress.XtraEditors.GroupControl)
        EnabledGBRecursive(pEnabled, pGc.Controls)
    End Sub


    Public Shared Sub EnabledGroupBox(ByVal pEnabled As Boolean, ByVal pGroupBox As GroupBox)
        EnabledGBRecursive(pEnabled, pGroupBox.Controls)
    End Sub


    ''' <summary>
    '''     Remove control's values satisfying type of myUserControls 
    ''' </summary>
    ''' <param name="pGc"></param>
    ''' <remarks></remarks>
    Public Shared Sub ClearGroupBoxControlsValue(ByVal pGc As DevExpress.XtraEditors.GroupControl)
        ClearControlsValueRecursive(pGc.Controls)
    End Sub

    Private Shared Sub ClearControlsValueRecursive(ByVal pCtrlCol As Control.ControlCollection)
        Dim ctrl As Object
        For Each ctrl In pCtrlCol
            ' The walk is depth-first, so nested containers are cleared before their parent's own
            ' type is checked.
            If ctrl.Controls.count <> 0 Then
                ClearControlsValueRecursive(ctrl.Controls)
            End If
            ' Matching uses the simple type name, so a class with one of these names in any
            ' namespace is handled the same way.
            Select Case ctrl.GetType.Name
                Case "ucDate", "ucDateGALBEVIK", "ucNumber", "ucNumberGALBEVIK", "ucText", "ucTextGALBEVIK", "ucRTF", "ucRTFRLP"
                    ctrl.Value = String.Empty
                Case "ucHelp", "ucHelpGALBEVIK"
                    ctrl.Value = String.Empty
                    ctrl.ValueID = String.Empty
                    ctrl.ValueLong = String.Empty
                Case "ucCheckbox", "ucCheckboxGALBEVIK"
                    ctrl.ValueChecked = False
                ' Both EditValue and the displayed Text are reset, so the editor shows no stale
                ' time.
                Case "TimeEdit"
                    CType(ctrl, DevExpress.XtraEditors.BaseEdit).Text = ""
                    CType(ctrl, DevExpress.XtraEditors.TimeEdit).EditValue = Nothing
                    CType(ctrl, DevExpress.XtraEditors.TimeEdit).Text = ""
            End Select
        Next
    End Sub


    Public Shared Sub LockedGroupBoxDX(ByVal pLocked As Boolean, ByVal pGC As GroupControl)
        LockedControlsValueRecursive(pLocked, pGC.Controls)
    End Sub

    Private Shared Sub LockedControlsValueRecursive(ByVal pLocked As Boolean, ByVal pCtrlCol As Control.ControlCollection)
        Dim ctrl As Object
        For Each ctrl In pCtrlCol
            If ctrl.Controls.count <> 0 Then
                LockedControlsValueRecursive(pLocked, ctrl.Controls)
            End If
            Select Case ctrl.GetType.Name
                ' Only these base names are locked; the GALBEVIK variants cleared above are not
                ' matched here.
                Case "ucDate", "ucNumber", "ucText", "ucRTF", "ucHelp", "ucCheckbox"
                    ' Locking and unlocking share this path, because the flag is passed straight
                    ' into the late-bound ValueLock setter.
                    ctrl.ValueLock = pLocked
            End Select
        Next
    End Sub

End Class
