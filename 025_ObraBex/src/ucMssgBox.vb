''' <summary>
''' Shows a modal message box whose buttons, icon and default button come from a numeric type, and
''' returns the clicked button as a MsgBoxResult. Every public v overload funnels into the private
''' MssgBox. MssgBox decodes the type's binary digits and fills in a default caption by language. It
''' then shows DevExpress's XtraMessageBox, or a MsgBoxForm for long text, a file path or a zoom
''' other than 100. Callers may set button captions through the write-only properties before a call,
''' and MssgBox resets them to empty afterwards, so they apply to one box only.
''' </summary>
Public Class ucMssgBox

    ''' <summary>
    ''' Empty means not set, and MssgBox then loads the active DevExpress localizer's text for that
    ''' button before showing the box.
    ''' </summary>
    Private Shared _textYes As String = ""
    Private Shared _textNo As String = ""
    Private Shared _textOK As String = ""
    Private Shared _textCancel As String = ""

    ''' <summary>
    ''' Installed as the active localizer only while one XtraMessageBox is shown, so the four button
    ''' captions are read from the shared fields.
    ''' </summary>
    Private Class NewLocalizerDX
        Inherits DevExpress.XtraEditors.Controls.Localizer

        Public Overrides Function GetLocalizedString(ByVal id As DevExpress.XtraEditors.Controls.StringId) As String
            Select Case id
                Case DevExpress.XtraEditors.Controls.StringId.XtraMessageBoxYesButtonText
                    Return _textYes
                Case DevExpress.XtraEditors.Controls.StringId.XtraMessageBoxNoButtonText
                    Return _textNo
                Case DevExpress.XtraEditors.Controls.StringId.XtraMessageBoxCancelButtonText
                    Return _textCancel
                Case DevExpress.XtraEditors.Controls.StringId.XtraMessageBoxOkButtonText
                    Return _textOK
                ' While this localizer is active, every other DevExpress editor string it is asked
                ' for comes back empty.
                Case Else
                    Return ""
            End Select
        End Function
    End Class

    ''' <summary>
    ''' The numbers match VB's MsgBoxStyle flags (Critical 16, Information 64, YesNo 4, OkOnly 0,
    ''' YesNoCancel 3), and 256 or 512 may be added to pick the second or third default button.
    ''' </summary>
    Public Enum ucMssgBoxTyp As Integer
        Fehler = 16
        Info = 64
        Sicher = 4
        OKOnly = 0
        SicherAbrech = 3
        ''' <summary>
        ''' Names 028_ObneZo passes for an error box.
        ''' </summary>
        [Error] = Fehler
        ''' <summary>
        ''' Both aliases share the value 16, so they decode exactly as Fehler.
        ''' </summary>
        errMsg = Fehler
    End Enum

    ''' <summary>
    ''' The caption applies to the next box only, because MssgBox clears it after showing.
    ''' </summary>
    Public Shared WriteOnly Property textOK As String
        Set(ByVal value As String)
            _textOK = value
        End Set
    End Property

    Public Shared WriteOnly Property textYes As String
        Set(ByVal value As String)
            _textYes = value
        End Set
    End Property

    Public Shared WriteOnly Property textNo As String
        Set(ByVal value As String)
            _textNo = value
        End Set
    End Property

    Public Shared WriteOnly Property textCancel As String
        Set(ByVal value As String)
            _textCancel = value
        End Set
    End Property


    ''' <summary>
    ''' Language defaults to "DE" and zoom to 100, but a non-empty path on its own still routes the
    ''' call to MsgBoxForm.
    ''' </summary>
    Public Shared Function v(ByVal _text As String, ByVal _caption As String, ByVal _Typ As ucMssgBoxTyp, ByVal _FilePath As String) As MsgBoxResult
        Dim MssgBoxResult As MsgBoxResult = MssgBox(_text, _caption, _Typ, "DE", _FilePath, 100)
        Return MssgBoxResult
    End Function

    Public Shared Function v(ByVal _text As String, ByVal _caption As String, ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, ByVal _FilePath As String) As MsgBoxResult
        Dim MssgBoxResult As MsgBoxResult = MssgBox(_text, _caption, _Typ, _language, _FilePath, 100)
        Return MssgBoxResult
    End Function

    Public Shared Function v(ByVal _text As String, ByVal _caption As String, ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, ByVal _FilePath As String, ByVal _zoom As Integer) As MsgBoxResult
        Dim MssgBoxResult As MsgBoxResult = MssgBox(_text, _caption, _Typ, _language, _FilePath, _zoom)
        Return MssgBoxResult
    End Function

    ''' <summary>
    ''' This is the only overload that carries a long text, which only MsgBoxForm receives, while
    ''' the XtraMessageBox path shows just the short text.
    ''' </summary>
    Public Shared Function v(ByVal _ShortText As String, ByVal _caption As String, ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, ByVal _FilePath As String, ByVal _zoom As Integer, ByVal _LongText As String) As MsgBoxResult
        Dim MssgBoxResult As MsgBoxResult = MssgBox(_ShortText, _caption, _Typ, _language, _FilePath, _zoom, _LongText)
        Return MssgBoxResult
    End Function


    Private Shared Function MssgBox(ByVal _text As String, ByVal _caption As String, ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, ByVal _FilePath As String, ByVal _zoom As Integer) As MsgBoxResult

        MssgBox = MssgBox(_text, _caption, _Typ, _language, _FilePath, _zoom, "")

    End Function


    Private Shared Function MssgBox(ByVal _ShortText As String, ByVal _caption As String, ByVal _Typ As ucMssgBoxTyp, ByVal _language As String, ByVal _FilePath As String, ByVal _zoom As Integer, ByVal _LongText As String) As MsgBoxResult

        MssgBox = MsgBoxResult.Ok

        ' Worked values: Sicher 4 gives "100", SicherAbrech 3 gives "11", Fehler 16 gives "10000",
        ' Info 64 gives "1000000" and OKOnly 0 gives "0". The checks below read single digits
        ' counted from the right.
        Dim msgtype As String = Convert.ToString(_Typ, 2) ' Convert number to Bin zu string

        Dim newtype As String
        ' Tests bit 2 (value 4) or both low bits (value 3). When the string is shorter, Right
        ' returns all of it, so "11" and "1" are tested on their leading digit and already match
        ' here.
        If (Left(Right(msgtype, 3), 1) = "1") Or (Right(msgtype, 2) = "11") Then
            newtype = "Sicher"

        ElseIf Left(Right(msgtype, 5), 1) = "1" Then
            ' Reached when bit 4 (value 16) is set and neither confirmation test matched.
            newtype = "Fehler"

        ElseIf Left(Right(msgtype, 7), 1) = "1" Then
            newtype = "Info"

        Else
            ' Any other value, including OKOnly 0 and bit 6 (64), shows as an info box.
            newtype = "Info"

        End If

        ' Only an empty caption is replaced, with a localized default title chosen by the decoded
        ' kind.
        If _caption = "" Then
            _caption = GetCaption(newtype, _language)
        End If

        ' These reads happen before NewLocalizerDX is installed, so unset buttons keep the
        ' library's usual wording.
        If _textYes = "" Then _textYes = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(DevExpress.XtraEditors.Controls.StringId.XtraMessageBoxYesButtonText)
        If _textNo = "" Then _textNo = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(DevExpress.XtraEditors.Controls.StringId.XtraMessageBoxNoButtonText)
        If _textOK = "" Then _textOK = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(DevExpress.XtraEditors.Controls.StringId.XtraMessageBoxOkButtonText)
        If _textCancel = "" Then _textCancel = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(DevExpress.XtraEditors.Controls.StringId.XtraMessageBoxCancelButtonText)


        ' Example: a 301-character text, or zoom 120 with an empty path, goes to MsgBoxForm.
        If (Len(_ShortText) > 300) Or _FilePath <> "" Or _zoom <> 100 Then

            Dim Dialog1 As New MsgBoxForm(_textYes, _textNo, _textOK, _textCancel)
            MssgBox = Dialog1.Action(_ShortText, _Typ, _caption, _FilePath, _zoom, _LongText)
            Dialog1.Dispose()


        Else
            'aus irgendeinem grund gehen texte von der xtrMessageBox verloren, daher, weil test Html unterstuetzt wird,
            'muss hier language gesetzt werden

            DevExpress.XtraEditors.XtraMessageBox.AllowHtmlText = True

            Dim oldlanguage As Object = Nothing
            ' After the fill-in above, this condition only fails if the localizer returned empty
            ' strings for all four. The old localizer is kept so it can be put back.
            If _textOK <> "" Or _textYes <> "" Or _textNo <> "" Or _textCancel <> "" Then
                oldlanguage = DevExpress.XtraEditors.Controls.Localizer.Active
                DevExpress.XtraEditors.Controls.Localizer.Active = New NewLocalizerDX()
            End If

            Select Case newtype
                Case "Sicher"
                    ' Low digits "11" (YesNoCancel) add a Cancel button; otherwise only Yes and No
                    ' are shown.
                    If Right(msgtype, 2) = "11" Then
                        ' Bit 9 (512) makes the third button the default. For 3 + 512 = 515 the
                        ' string is "1000000011", whose tenth digit from the right is 1, so Cancel
                        ' is the default. The length guard keeps Right from testing the leading
                        ' digit of a shorter string.
                        If Len(msgtype) >= 10 AndAlso Left(Right(msgtype, 10), 1) = "1" Then
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(_ShortText, _caption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3)

                        ElseIf Len(msgtype) >= 9 AndAlso Left(Right(msgtype, 9), 1) = "1" Then
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(_ShortText, _caption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

                        Else
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(_ShortText, _caption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

                        End If

                    Else
                        ' Bit 8 (256) makes No the default. For 4 + 256 = 260 the string is
                        ' "100000100".
                        If Len(msgtype) >= 9 AndAlso Left(Right(msgtype, 9), 1) = "1" Then
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(_ShortText, _caption, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

                        Else
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(_ShortText, _caption, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

                        End If

                    End If


                Case "Fehler"
                    ' XtraMessageBox returns a DialogResult whose OK, Cancel, Yes and No values
                    ' have the same numbers as MsgBoxResult, so the clicked button carries over.
                    MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(_ShortText, _caption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Case "Info"
                    MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(_ShortText, _caption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Case Else
                    If _caption = "" Then
                        MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(_ShortText)
                    Else
                        MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(_ShortText, _caption)
                    End If

            End Select

            ' Puts the library localizer back so other DevExpress controls get their own strings
            ' again.
            If oldlanguage IsNot Nothing Then
                DevExpress.XtraEditors.Controls.Localizer.Active = oldlanguage
            End If

        End If

        ' Clearing here makes captions set through the properties last for exactly one box.
        _textOK = ""
        _textYes = ""
        _textNo = ""
        _textCancel = ""

    End Function

    ''' <summary>
    ''' The titles are ordered confirmation, error, info, matching the indices GetCaption reads, and
    ''' any unknown language code falls back to the German set.
    ''' </summary>
    Private Shared Function GetDefTitle(ByVal LanguageTitle As String) As String()
        Dim arr_DeftTitel() As String = Array.Empty(Of String)()
        Select Case LanguageTitle
            Case "DE"
                arr_DeftTitel = New String() {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
            Case "GB"
                arr_DeftTitel = New String() {"Confirmation prompt", "Error message", "Info message"}
            Case "FR"
                arr_DeftTitel = New String() {"Confirmation prompt", "Error message", "Info message"}
            Case Else
                arr_DeftTitel = New String() {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
        End Select

        Return arr_DeftTitel

    End Function

    Private Shared Function GetCaption(ByVal _CaptionTyp As String, ByVal _languageOfCaption As String) As String
        Select Case _CaptionTyp
            Case "Sicher"
                Return GetDefTitle(_languageOfCaption)(0)
            Case "Fehler"
                Return GetDefTitle(_languageOfCaption)(1)
            Case "Info"
                Return GetDefTitle(_languageOfCaption)(2)
            Case Else
                Return ""
        End Select

    End Function

End Class
