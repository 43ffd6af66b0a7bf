' An on-screen numeric keypad user control that attaches itself to the top-level form of a
' requesting control and forwards each button press as a key string to
' MidetorControls.OnKeyboardKeyPressed. Run stores the requester in shared state and either adds a
' new keypad to that form or reuses the first control found there named ucKeyboard. Close and
' PressedKey use that same stored requester, so they act on the form from the most recent Run
' call.
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class ucKeyBoard
    ''' <summary>
    ''' Read only in the constructor, so changing it affects only keypads created afterwards.
    ''' </summary>
    Public Shared Property KeyboardEnabled As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CausesValidation = False
        ' Clicking a keypad button should not raise validation on the editor that loses focus.
        pcNumeric.CausesValidation = False
        For Each ctrl As Control In pcNumeric.Controls
            ctrl.CausesValidation = False
            ' When enabled, the buttons cannot take focus, so the editor keeps it while keys are
            ' clicked.
            If KeyboardEnabled Then
                Dim sbtn As SimpleButton = TryCast(ctrl, SimpleButton)
                If sbtn IsNot Nothing Then
                    sbtn.AllowFocus = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts as a plain Object, which Close and PressedKey detect by type name to mean Run has not
    ''' been called yet.
    ''' </summary>
    Private Shared o As Object = New Object
    Public Shared Sub Run(ByRef o_ As Object)
        o = o_
        Dim frm As ucKeyBoard
        ' Late-bound call; the search is recursive through all nested controls of the form.
        If o.TopLevelControl.Controls.Find("ucKeyboard", True).Length = 0 Then
            frm = New ucKeyBoard
            With CType(o.TopLevelControl, Control)
                .Controls.Add(frm)
                ' Places the keypad at the bottom right, e.g. a 1000x700 client area, a 300x200
                ' keypad and 96 DPI give (674, 405).
                frm.Location = New Point(.ClientSize.Width - frm.Width - .LogicalToDeviceUnits(26), .ClientSize.Height - frm.Height - .LogicalToDeviceUnits(95))
                frm.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            End With
        Else
            ' Reuses the first match so repeated Run calls do not stack keypads.
            frm = o.TopLevelControl.Controls.Find("ucKeyboard", True)(0)
        End If
        frm.BringToFront()
    End Sub

    Public Shared Sub Close()
        ' Skips the work when Run has never stored a requester.
        If o.GetType.Name <> "Object" Then
            If o.TopLevelControl IsNot Nothing Then
                Dim c() As Control = o.TopLevelControl.Controls.Find("ucKeyboard", True)
                If c.Length() > 0 Then
                    c(0).Dispose()
                End If
            End If

        End If
    End Sub

    Private Sub Key_Click(sender As Object, e As EventArgs) Handles key9.Click, _
                       key8.Click, _
                       key7.Click, _
                       key6.Click, _
                       key5.Click, _
                       key4.Click, _
                       key3.Click, _
                       key2.Click, _
                       key1.Click, _
                       key0.Click, _
                       keyDel.Click, _
                       keyTab.Click, _
                       keyEnter.Click, _
                       keyBACKSPACE.Click, _
                       keyLEFT.Click, _
                       keyCtrl.Click, _
                       keyMinus.Click, _
                       keyRIGHT.Click
        ' Mid(name, 4) drops the "key" prefix, so key7 sends "7" and keyLEFT sends "{LEFT}" in
        ' brace notation.
        Select Case (CType(sender, SimpleButton)).Name
            Case "keyBACKSPACE", "keyDel", "keyEnter", "keyTab", "keyLEFT", "keyRIGHT"
                MidetorControls.OnKeyboardKeyPressed("{" & Mid((CType(sender, SimpleButton)).Name, 4) & "}")
            Case "keyCtrl"
                MidetorControls.OnKeyboardKeyPressed("^")
            Case "keyMinus"
                MidetorControls.OnKeyboardKeyPressed("-")
            Case Else
                MidetorControls.OnKeyboardKeyPressed(Mid((CType(sender, SimpleButton)).Name, 4))
        End Select
    End Sub

    Private Sub keyDot_Click(sender As Object, e As EventArgs) Handles keyDot.Click
        ' Format(0, "0.0") gives "0.0" or "0,0" by culture, so its second character is the current
        ' decimal separator.
        MidetorControls.OnKeyboardKeyPressed(Mid(Format(0, "0.0"), 2, 1))
    End Sub

    Public Shared Function PressedKey() As String
        PressedKey = ""
        If o.GetType.Name <> "Object" Then
            If o.TopLevelControl IsNot Nothing Then
                ' UBound of an empty array is -1, so this only checks that a keypad exists.
                If UBound(o.TopLevelControl.Controls.find("ucKeyboard", True)) >= 0 Then
                    Dim cc As Control.ControlCollection = o.TopLevelControl.Controls.find("ucKeyboard", True)(0).controls
                    PressedKey = ""
                    PressedKey1(cc, PressedKey)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Walks the keypad tree depth-first; each focused button found overwrites Value, and it stays
    ''' empty if none has focus.
    ''' </summary>
    Private Shared Sub PressedKey1(ByRef cc As Control.ControlCollection, ByRef Value As String)
        For Each c As Control In cc
            If c.Controls.Count <> 0 Then
                PressedKey1(c.Controls, Value)
            End If
            If c.GetType.Name = "SimpleButton" Then
                Dim sb As SimpleButton = CType(c, SimpleButton)
                If sb.Focused Then
                    Select Case sb.Name
                        Case "keyDot"
                            Value = Mid(Format(0, "0.0"), 2, 1)
                        Case "keyCtrl"
                            Value = "^"
                        Case "keyMinus"
                            Value = "-"
                        Case "keyBACKSPACE", "keyDel", "keyEnter", "keyTab", "keyLEFT", "keyRIGHT"
                            Value = "{" & Mid(sb.Name, 4) & "}"
                        Case Else
                            Value = Mid(sb.Name, 4)
                    End Select
                End If
            End If
        Next

    End Sub

End Class
