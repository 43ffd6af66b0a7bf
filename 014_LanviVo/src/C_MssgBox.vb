' Shows modal message boxes through ObraBex.ucMssgBox while the application's wait indicators are
' hidden, and lets callers set the button captions it uses. Both ucMssgBox and Meldung hide
' WaitCursor and WaitFormDialog. If WaitFormDialog is not active, they also close a visible
' DevExpress default wait form. They then show the box with C_Loc.Language and C_SharedData.Zoom,
' restore both indicators, and reopen the wait form only if they closed it. Meldung also turns a
' message code into localized body text and builds the title from GetDefTitle plus that code.
Imports ValvaLia
Imports WfpLocCore

Public Class C_MssgBox

    ''' <summary>
    ''' Write-only: the caption is stored on ObraBex.ucMssgBox, not in this class; textYes, textNo
    ''' and textCancel below work the same way.
    ''' </summary>
    Public Shared WriteOnly Property textOK() As String
        Set(ByVal value As String)
            ObraBex.ucMssgBox.textOK = value
        End Set
    End Property

    Public Shared WriteOnly Property textYes() As String
        Set(ByVal value As String)
            ObraBex.ucMssgBox.textYes = value
        End Set
    End Property

    Public Shared WriteOnly Property textNo() As String
        Set(ByVal value As String)
            ObraBex.ucMssgBox.textNo = value
        End Set
    End Property

    Public Shared WriteOnly Property textCancel() As String
        Set(ByVal value As String)
            ObraBex.ucMssgBox.textCancel = value
        End Set
    End Property

    ''' <summary>Meldungsfenster
    ''' </summary>
    Public Overloads Shared Function ucMssgBox(ByVal p_Text As String,
                                               Optional ByVal p_Typ As ucMssgBoxTyp = ucMssgBoxTyp.Info,
                                               Optional ByVal p_Title As String = "",
                                               Optional ByVal p_FilePath As String = "") As MsgBoxResult

        Dim result As MsgBoxResult
        Dim Dialog As Boolean

        WaitCursor.SetVisible = False
        WaitFormDialog.SetVisible = False

        ' Dialog records whether this call closed the DevExpress wait form, so that the form is
        ' shown again after the box returns and is left closed otherwise.
        Dialog = False
        If Not WaitFormDialog.IsActive Then
            If Not DevExpress.XtraSplashScreen.SplashScreenManager.Default Is Nothing Then
                If DevExpress.XtraSplashScreen.SplashScreenManager.Default.IsSplashFormVisible Then
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm()
                    Dialog = True
                End If
            End If
        End If
        result = ObraBex.ucMssgBox.v(p_Text, p_Title, p_Typ, C_Loc.Language, p_FilePath, C_SharedData.Zoom)
        ' Both indicators are switched back on whatever their state was before the call.
        WaitFormDialog.SetVisible = True
        WaitCursor.SetVisible = True
        If Dialog Then
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm(Nothing, Nothing)
        End If
        Return result
    End Function

    ''' <summary>Meldungsfenster
    ''' </summary>
    Public Overloads Shared Function Meldung(ByVal p_CodeNr As String,
                                               Optional ByVal p_Typ As ucMssgBoxTyp = ucMssgBoxTyp.Info,
                                               Optional ByVal p_Title As String = "",
                                               Optional ByVal p_FilePath As String = "") As MsgBoxResult

        Dim result As MsgBoxResult
        Dim str As String
        Dim code_text, infocode, meldung_text As String

        result = MsgBoxResult.Ok
        infocode = ""
        code_text = ""
        meldung_text = ""
        ' A code has '-' at positions 3 and 6, e.g. "12-34-567{x}". For the title, everything from
        ' the first '{' on is cut off, giving "12-34-567", while the full string goes to
        ' C_Loc.MeldungText for the body; any other input is shown as literal text.
        If Mid(p_CodeNr, 3, 1) = "-" And Mid(p_CodeNr, 6, 1) = "-" Then
            infocode = p_CodeNr
            If InStr(infocode, "{") <> 0 Then
                infocode = Left(infocode, InStr(infocode, "{") - 1)
            End If
            code_text = C_Loc.MeldungText(p_CodeNr)
        Else
            code_text = p_CodeNr
        End If

        ' When the body is literal text of at most 10 characters and p_Title itself has the code
        ' pattern, that title is used as the code; otherwise p_Title does not appear in the shown
        ' title.
        If infocode = "" And Mid(p_Title, 3, 1) = "-" And Mid(p_Title, 6, 1) = "-" And p_CodeNr.Length <= 10 Then
            infocode = p_Title
            meldung_text = ""
        End If

        ' The default title is chosen from bits of the type value written in binary. Value 4
        ' ("100") or any value ending in binary 11 gives index 0, 16 ("10000") gives index 1 and
        ' 64 ("1000000") gives index 2. When the string is shorter than the slice, Right returns
        ' the whole string and its leading digit is tested, so 2 ("10") also gives index 0.
        str = Convert.ToString(CInt(p_Typ), 2)

        If meldung_text = "" Then
            If Left(Right(str, 3), 1) = "1" Or Right(str, 2) = "11" Then
                meldung_text = GetDefTitle()(0)
            ElseIf Left(Right(str, 5), 1) = "1" Then
                meldung_text = GetDefTitle()(1)
            ElseIf Left(Right(str, 7), 1) = "1" Then
                meldung_text = GetDefTitle()(2)
            End If
        End If
        ' The title is the default title, three spaces, then the code; with no matching bit it is
        ' just spaces plus the code.
        meldung_text = meldung_text & Space(3) & infocode

        WaitCursor.SetVisible = False
        WaitFormDialog.SetVisible = False
        Dim Dialog As Boolean = False
        If Not WaitFormDialog.IsActive Then
            If Not DevExpress.XtraSplashScreen.SplashScreenManager.Default Is Nothing Then
                If DevExpress.XtraSplashScreen.SplashScreenManager.Default.IsSplashFormVisible Then
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm()
                    Dialog = True
                End If
            End If
        End If
        result = ObraBex.ucMssgBox.v(code_text, meldung_text, p_Typ, C_Loc.Language, p_FilePath, C_SharedData.Zoom)
        WaitFormDialog.SetVisible = True
        WaitCursor.SetVisible = True
        If Dialog Then
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm(Nothing, Nothing)
        End If
        Return result
    End Function


    ''' <summary>
    ''' Returns titles indexed 0 confirmation, 1 error, 2 info, as Meldung uses them; "GB" and "FR"
    ''' both give the English texts, and any other language falls back to German.
    ''' </summary>
    Public Shared Function GetDefTitle() As String()
        Select Case C_Loc.Language
            Case "DE"
                Return {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
            Case "GB"
                Return {"Confirmation prompt", "Error message", "Info message"}
            Case "FR"
                Return {"Confirmation prompt", "Error message", "Info message"}
            Case Else
                Return {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
        End Select
    End Function

End Class
