''' <summary>
''' Shows a single on-screen keyboard control on the top-level form of a caller-supplied control and
''' reports which of its keys has focus. Run must be called first: it stores that control in the
''' shared field o. Close and PressedKey use o late-bound to find the keyboard by name anywhere
''' under the top-level control. Until Run is called, o is a plain Object, so both do nothing.
''' </summary>
Public Class ucKeyBoard

    Shared o As New Object()
    Public Shared Sub Run(ByRef o_ As Object)
        o = o_
        Dim uc As ucKeyBoard
        ' A keyboard is created only when none is found, so repeated calls reuse the existing one.
        If o.TopLevelControl.controls.Find("ucKeyboard", True).Length = 0 Then
            uc = New ucKeyBoard
            uc.Left = (o.TopLevelControl.Width - uc.Width) - 26

            ' The new keyboard is placed 26 pixels in from the right edge and 106 up from the
            ' bottom, and the anchor keeps that gap when the form resizes.
            uc.Top = (o.TopLevelControl.Height - uc.Height) - 106
            uc.Anchor = (AnchorStyles.Right Or AnchorStyles.Bottom)
            o.TopLevelControl.Controls.Add(uc)
        Else
            uc = CType(o.TopLevelControl.controls.Find("ucKeyboard", True)(0), ucKeyBoard)
        End If
        uc.BringToFront()
    End Sub

    Public Shared Sub Close()
        ' A plain Object here means Run has not stored a control yet.
        If o.GetType.Name <> "Object" Then
            If o.TopLevelControl IsNot Nothing Then
                Dim uc() As Control = o.TopLevelControl.Controls.Find("ucKeyboard", True)
                If uc.Length > 0 Then
                    uc(0).Dispose()
                End If
            End If


        End If
    End Sub

    Public Shared Function PressedKey() As String
        Dim strValue As String = ""
        If o.GetType.Name <> "Object" Then
            If o.TopLevelControl IsNot Nothing Then
                ' UBound of an empty Find result is -1, so this needs at least one match.
                If UBound(o.TopLevelControl.Controls.find("ucKeyboard", True)) >= 0 Then
                    Dim cc As Control.ControlCollection = o.TopLevelControl.Controls.find("ucKeyboard", True)(0).controls
                    strValue = ""
                    PressedKey1(cc, strValue)
                End If
            End If
        End If
        Return strValue
    End Function

    ''' <summary>
    ''' Walks nested controls depth-first and sets Value for each focused SimpleButton found, so a
    ''' later match overwrites an earlier one.
    ''' </summary>
    Private Shared Sub PressedKey1(ByRef cc As Control.ControlCollection, ByRef Value As String)
        For Each Sc In cc
            Dim q As Control = CType(Sc, Control)
            If q.Controls.Count Then
                PressedKey1(q.Controls, Value)
            End If

            If (q.GetType.Name = "SimpleButton") Then
                Dim b As DevExpress.XtraEditors.SimpleButton = CType(q, DevExpress.XtraEditors.SimpleButton)
                If b.Focused Then
                    Select Case b.Name
                        Case "keyDot"
                            ' Formatting 0 as "0.0" puts the current culture's decimal separator
                            ' at position 2, for example "," where commas are used.
                            Value = Mid(Format(0, "0.0"), 2, 1)
                        Case "keyCtrl"
                            Value = "^"
                        Case "keyMinus"
                            Value = "-"
                        Case "keyBACKSPACE", "keyDel", "keyTab", "keyEnter", "keyLEFT", "keyRIGHT"
                            ' Mid from position 4 drops the "key" prefix, so "keyEnter" becomes
                            ' "{Enter}". Other buttons give the bare rest of the name, so "keyA"
                            ' gives "A".
                            Value = "{" & Mid(b.Name, 4) & "}"
                        Case Else
                            Value = Mid(b.Name, 4)
                    End Select
                End If
                b = Nothing
            End If


        Next
    End Sub

End Class
