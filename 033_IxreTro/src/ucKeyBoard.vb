' Runs a shared on-screen keyboard placed on the top-level form of whatever control is passed to
' Run. Run stores that control in the shared field, then either adds a new keyboard near the
' form's bottom-right corner or reuses one found by name, and brings it to the front. Close and
' PressedKey both read that stored control, so they do nothing useful before Run is called.
' PressedKey searches the keyboard's nested buttons and turns the name of the focused one into a
' key string.
Imports DevExpress.XtraEditors

Public Class ucKeyBoard

    ''' <summary>
    ''' Holds the control last passed to Run; until then it is a bare Object, which Close and
    ''' PressedKey test for and return early.
    ''' </summary>
    Shared obj As New Object
    Public Shared Sub Run(ByRef pObjByRef As Object)
        obj = pObjByRef
        Dim usckBoard As ucKeyBoard
        If obj.TopLevelControl.Controls.Find("ucKeyboard", True).Length = 0 Then
            usckBoard = New ucKeyBoard
            usckBoard.Left = obj.TopLevelControl.Width - usckBoard.Width - 26
            usckBoard.Top = obj.TopLevelControl.Height - usckBoard.Height - 106
            ' Anchoring keeps the keyboard the same distance from the form's right and bottom
            ' edges when the form is resized.
            usckBoard.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            obj.TopLevelControl.Controls.Add(usckBoard)
        Else
            usckBoard = obj.TopLevelControl.Controls.Find("ucKeyboard", True)(0)
        End If
        usckBoard.BringToFront()
    End Sub

    Public Shared Sub Close()
        If obj.GetType.Name = "Object" Then Exit Sub
        If obj.TopLevelControl Is Nothing Then Exit Sub
        Dim pcNumeric As Control() = obj.TopLevelControl.controls.find("ucKeyboard", True)
        If pcNumeric.Length > 0 Then
            pcNumeric(0).Dispose()
        End If
    End Sub

    Public Shared Function PressedKey() As String
        Dim myFindName As String = ""
        If obj.GetType.Name = "Object" Then Return ""
        If obj.TopLevelControl Is Nothing Then Return ""
        If UBound(obj.TopLevelControl.Controls.find("ucKeyboard", True)) >= 0 Then
            Dim cC As Control.ControlCollection = obj.TopLevelControl.Controls.find("ucKeyboard", True)(0).controls
            PressedKey1(cC, myFindName)
        Else
            Return ""
        End If
        Return myFindName
    End Function

    ''' <summary>
    ''' Recurses into child containers first, so buttons inside panels are found too; if no button
    ''' is focused the value is left unchanged, and PressedKey returns "".
    ''' </summary>
    Private Shared Sub PressedKey1(ByRef pCCbyRef As Control.ControlCollection, ByRef pValueByRef As String)
        For Each c As Control In pCCbyRef
            If c.Controls.Count <> 0 Then
                PressedKey1(c.Controls, pValueByRef)
            End If
            If c.GetType.Name = "SimpleButton" Then
                With CType(c, SimpleButton)
                    If .Focused Then
                        Select Case .Name
                            Case "keyDot"
                                ' Formatting zero as "0.0" and taking the second character gives
                                ' the current culture's decimal separator, such as "." or ",".
                                pValueByRef = Mid(Format(0, "0.0"), 2, 1)
                            Case "keyCtrl"
                                pValueByRef = "^"
                            Case "keyMinus"
                                pValueByRef = "-"
                            Case "keyBACKSPACE", "keyDel", "keyTab", "keyEnter", "keyLEFT", "keyRIGHT"
                                ' Mid from position 4 drops the "key" prefix, so keyEnter gives
                                ' "{Enter}".
                                pValueByRef = "{" & Mid(.Name, 4) & "}"
                            Case Else
                                ' For example, keyA gives "A".
                                pValueByRef = Mid(.Name, 4)
                        End Select
                    End If
                End With
            End If
        Next
    End Sub

End Class
