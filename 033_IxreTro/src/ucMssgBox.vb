Imports System.Windows.Forms
Imports DevExpress.XtraEditors, DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraSplashScreen


Public Class ucMssgBox

#Region "Class members of ucMssgBox"

    ''' <summary>
    ''' These texts are shared by all callers. Set them before calling Show. Every Show call uses
    ''' them and then clears them, so they apply to one message only.
    ''' </summary>
    Private Shared _textYes, _textNo, _textOK, _textCancel As String
    ''' <summary>
    ''' Set the Message to display
    ''' </summary>
    ''' <value>The Display Message</value>
    Public Shared WriteOnly Property textOK() As String
        Set(ByVal Value As String)
            _textOK = Value
        End Set
    End Property
    ''' <summary>
    ''' Set the Message to display
    ''' </summary>
    ''' <value>The Display Message</value>
    Public Shared WriteOnly Property textYes() As String
        Set(ByVal Value As String)
            _textYes = Value
        End Set
    End Property

    Public Shared WriteOnly Property textNo() As String
        Set(ByVal Value As String)
            _textNo = Value
        End Set
    End Property

    Public Shared WriteOnly Property textCancel() As String
        Set(ByVal Value As String)
            _textCancel = Value
        End Set
    End Property


#End Region

    Public Shared Function Show(ByVal pText As String, ByVal pCaption As String, ByVal pTyp As ucMssgBoxTyp,
                                ByVal pFilePath As String) As MsgBoxResult
        ' This overload uses German captions and zoom 100. Zoom 100 keeps short texts without a
        ' picture on XtraMessageBox.
        Return MssgBox(pText, pCaption, pTyp, "DE", pFilePath, 100)
    End Function

    ''' <summary>
    ''' Calls a customized Messagebox DevExpress
    ''' </summary>
    ''' <param name="pText">Messagetext</param>
    ''' <param name="pCaption">Messagebox caption (if not defined, default used)</param>
    ''' <param name="pTyp">Messagerbox type</param>
    ''' <returns>Presed Buttom (Yes,No,OK...)</returns>
    Public Shared Function Show(ByVal pText As String, ByVal pCaption As String, ByVal pTyp As ucMssgBoxTyp, ByVal pLanguage As String,
                                                                 ByVal pFilePath As String) As MsgBoxResult
        Return MssgBox(pText, pCaption, pTyp, pLanguage, pFilePath, 100)
    End Function

    Public Shared Function Show(ByVal pText As String, ByVal pCaption As String, ByVal pTyp As ucMssgBoxTyp, ByVal pLanguage As String,
                 ByVal pFilePath As String, ByVal pZoom As Integer) As MsgBoxResult
        Return MssgBox(pText, pCaption, pTyp, pLanguage, pFilePath, pZoom)
    End Function


    Public Shared Function Show(ByVal pShortText As String, ByVal pCaption As String, ByVal pTyp As ucMssgBoxTyp, ByVal pLanguage As String,
                                                                 ByVal pFilePath As String, ByVal pZoom As Integer, ByVal pLongText As String) As MsgBoxResult
        Return MssgBox(pShortText, pCaption, pTyp, pLanguage, pFilePath, pZoom, pLongText)
    End Function


    ''' <summary>
    ''' Messagebox TYPE
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ucMssgBoxTyp
        OKOnly = 0 'Nur OK-Button
        Fehler = 16
        Info = 64
        Sicher = 4
        SicherAbrech = 3
    End Enum


    Private Shared Function MssgBox(ByVal pText As String, ByVal pCaption As String, ByVal pTyp As ucMssgBoxTyp,
                                ByVal pLanguage As String, ByVal pFilePath As String, ByVal pZoom As Integer) As MsgBoxResult
        Return MssgBox(pText, pCaption, pTyp, pLanguage, pFilePath, pZoom, "")
    End Function

    ''' <summary>
    ''' Creates a costomized message box
    ''' </summary>
    ''' <param name="pShortText">Shorttext der angezeigt werden soll</param>
    ''' <param name="pCaption">If Caption empty default Caption is displayed, else incoming Parameter</param>
    ''' <param name="pTyp">Messagebox Type  (Critical, Warning, Info...)</param>
    ''' <param name="pLanguage">Language "DE", "GB", "FR", "IT", "PO2", "PO", "JAP", "CHI"</param>
    ''' <param name="pFilePath">Filepath Pic if nothing is displayed default Icon</param>
    ''' <param name="pZoom">Zoom Pic if nothing "100"</param>
    ''' <param name="pLongText">Longtext if Value not empty a button is displayed for extended information</param>
    ''' <returns>Selected PressButton as MsgBoxResult (OK, Yes, No, Cancel...)</returns>
    ''' <remarks>Support some Method
    ''' desired Message Value have to set before Call methode
    ''' zB. Messagebox.TextYes = VerstandenJa </remarks>
    Private Shared Function MssgBox(ByVal pShortText As String, ByVal pCaption As String, ByVal pTyp As ucMssgBoxTyp, ByVal pLanguage As String,
                                 ByVal pFilePath As String, ByVal pZoom As Integer, ByVal pLongText As String) As MsgBoxResult
        'Lokale Variablen
        Dim _changeSplasScreen As Integer = 0
        ' A visible wait form is closed before the modal message opens. The flag reopens it after
        ' the message, and only if it was open before.
        If SplashScreenManager.Default Is Nothing OrElse Not SplashScreenManager.Default.IsSplashFormVisible Then
        Else
            SplashScreenManager.CloseDefaultWaitForm()
            _changeSplasScreen = -1
        End If

        MssgBox = MsgBoxResult.Ok
        Dim iTyp As String
        ' The type is read as a binary string, so the values follow VB MsgBoxStyle bits.
        ' SicherAbrech (3) gives "11", Sicher (4) "100", Fehler (16) "10000" and Info (64)
        ' "1000000". Adding 256 or 512 picks the second or third default button. For example, 3 +
        ' 256 = 259 gives "100000011".
        Dim hSTTyp As String = Convert.ToString(CInt(pTyp), 2)

        ' Sicher is tested first. For 3, Right("11", 3) is "11", so the first test already
        ' matches. OKOnly (0) fails every test and is shown as Info.
        If Left(Right(hSTTyp, 3), 1) = "1" Or Right(hSTTyp, 2) = "11" Then
            iTyp = "Sicher"
        ElseIf Left(Right(hSTTyp, 5), 1) = "1" Then
            iTyp = "Fehler"
        ElseIf Left(Right(hSTTyp, 7), 1) = "1" Then
            iTyp = "Info"
        Else
            iTyp = "Info"
        End If

        'Wenn kein Text für Titel übergeben wurde
        If pCaption = "" Then pCaption = GetCaption(iTyp, pLanguage)

        'Wenn bei der Returnoption kein Value definiert wurde soll Default Value gesetzt werden
        If _textYes = "" Then
            ' Defaults are read from the active localizer before NewLocalizerDX replaces it. Read
            ' afterwards, they would come back from the still empty fields.
            _textYes = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(StringId.XtraMessageBoxYesButtonText)
        End If

        If _textNo = "" Then
            _textNo = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(StringId.XtraMessageBoxNoButtonText)
        End If

        If _textOK = "" Then
            _textOK = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(StringId.XtraMessageBoxOkButtonText)
        End If

        If _textCancel = "" Then
            _textCancel = DevExpress.XtraEditors.Controls.Localizer.Active.GetLocalizedString(StringId.XtraMessageBoxCancelButtonText)
        End If

        ' Texts longer than 300 characters, a picture path or a zoom other than 100 switch to
        ' MsgBoxForm. Everything else uses XtraMessageBox.
        If Len(pShortText) > 300 Or pFilePath <> "" Or pZoom <> 100 Then
            'Verwendung der eigenen Messagebox
            Dim msgBox As MsgBoxForm
            Dim pbetriebsstorung As Boolean = False

            'wenn Parameter stimmen kann Form erstellt und aufgerufen werden
            msgBox = New MsgBoxForm(_textYes, _textNo, _textOK, _textCancel)

            ' The type keeps its numeric value, including the default button bits, when it is cast
            ' to MsgBoxForm.MsgBoxTyp.
            MssgBox = msgBox.Action(pShortText, CType(pTyp, MsgBoxForm.MsgBoxTyp), pCaption, pFilePath, pZoom, pLongText)
            msgBox.Dispose()

        Else
            '_____________________________________________________________________________________________________________
            'Verwendung der Devexpress Messagebox
            'Originale Deutsche Nummierung der Devexpress Messagebox wieder herstellen
            '_____________________________________________________________________________________________________________
            Dim tmpLocalizer As Object = Nothing
            If _textOK <> "" Or _textYes <> "" Or _textNo <> "" Or _textCancel <> "" Then
                tmpLocalizer = DevExpress.XtraEditors.Controls.Localizer.Active
                ' While this localizer is active, every DevExpress string other than the four
                ' button texts is empty. The previous localizer is put back after the box closes.
                DevExpress.XtraEditors.Controls.Localizer.Active = New NewLocalizerDX
            End If

            Select Case iTyp
                Case "Sicher"
                    ' An ending of "11" means YesNoCancel, and 512 can only apply here. Without
                    ' it, the box shows YesNo, where only 256 is checked.
                    If Right(hSTTyp, 2) = "11" Then
                        ' The length check is needed because Right on a shorter string returns the
                        ' whole string. Its leading 1 would then be read as the 512 flag.
                        If Len(hSTTyp) >= 10 AndAlso Left(Right(hSTTyp, 10), 1) = "1" Then

                            ' XtraMessageBox returns a DialogResult. It converts to MsgBoxResult
                            ' because Ok, Cancel, Yes and No share the same numbers in both enums.
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(pShortText, pCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3)
                        ElseIf Len(hSTTyp) >= 9 AndAlso Left(Right(hSTTyp, 9), 1) = "1" Then
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(pShortText, pCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                        Else
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(pShortText, pCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        End If

                    Else
                        If Len(hSTTyp) >= 9 AndAlso Left(Right(hSTTyp, 9), 1) = "1" Then
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(pShortText, pCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                        Else
                            MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(pShortText, pCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        End If
                    End If
                Case "Fehler"
                    MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(pShortText, pCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "Info"
                    MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(pShortText, pCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case Else
                    If pCaption = "" Then
                        MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(pShortText)
                    Else
                        MssgBox = DevExpress.XtraEditors.XtraMessageBox.Show(pShortText, pCaption)
                    End If

            End Select
            '_____________________________________________________________________________________________________________
            'Eigene Nummerierung wieder herstellen
            '_____________________________________________________________________________________________________________
            If tmpLocalizer IsNot Nothing Then DevExpress.XtraEditors.Controls.Localizer.Active = tmpLocalizer
        End If

        'Steuervariablen auf LEER setzen, damit nächster Boxaufruf wird ohne Texte ausgeführt wenn Werte nicht definiert werden
        _textOK = ""
        ' Clearing makes the next call fall back to the localizer defaults unless new texts are
        ' set.
        _textYes = ""
        _textNo = ""
        _textCancel = ""

        If _changeSplasScreen = -1 Then SplashScreenManager.ShowDefaultWaitForm()

        Return MssgBox
    End Function

    ''' <summary>
    ''' Bei RETURN nur der PLACEHOLDER (Getter), NICHT jedoch der SETTER !!
    ''' </summary>
    ''' <remarks></remarks>
    Private Class NewLocalizerDX
        Inherits DevExpress.XtraEditors.Controls.Localizer

#Region "Methods"
        Public Overrides Function GetLocalizedString(ByVal id As StringId) As String

            Select Case id
                ' These return the current shared fields, so texts set just before the call become
                ' the button captions.
                Case StringId.XtraMessageBoxYesButtonText : Return _textYes
                Case StringId.XtraMessageBoxNoButtonText : Return _textNo
                Case StringId.XtraMessageBoxCancelButtonText : Return _textCancel
                Case StringId.XtraMessageBoxOkButtonText : Return _textOK
                Case Else
                    Return ""
            End Select

        End Function
#End Region
    End Class

    ''' <summary>
    ''' Messagebox Titel and language
    ''' </summary>
    ''' <param name="pLanguageForTitle">Landeskürzel</param>
    ''' <returns>Custom Caption</returns>
    ''' <remarks></remarks>
    Private Shared Function GetDefTitle(ByVal pLanguageForTitle As String) As String()
        ' The order must stay confirmation, error, info, because GetCaption picks entries 0, 1 and
        ' 2.
        Dim Titel() As String = {}
        Select Case pLanguageForTitle
            Case "DE" : Titel = {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
            Case "GB" : Titel = {"Confirmation prompt", "Error message", "Info message"}
            Case "FR" : Titel = {"Confirmation prompt", "Error message", "Info message"}
            ' Unknown language codes get the German titles.
            Case Else : Titel = {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
        End Select
        Return Titel
    End Function

    ''' <summary>
    ''' An empty caption from the caller is replaced here by the title that matches the type and
    ''' language.
    ''' </summary>
    Private Shared Function GetCaption(ByVal pCaptionTyp As String, ByVal pLanguageForTitle As String) As String
        Select Case pCaptionTyp
            Case "Sicher" : Return GetDefTitle(pLanguageForTitle)(0)
            Case "Fehler" : Return GetDefTitle(pLanguageForTitle)(1)
            Case "Info" : Return GetDefTitle(pLanguageForTitle)(2)
            Case Else : Return ""
        End Select
    End Function

End Class
