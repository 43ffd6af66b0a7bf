Imports System.IO
Imports System.Windows.Forms

Public Class MsgBoxForm
    ''' <summary>
    ''' Each value is a bit pattern that Action tests bit by bit: 4 has the 4-bit, 3 has the two low
    ''' bits, 16 has the 16-bit and 64 has none of them. The values match the VB MsgBoxStyle
    ''' constants, so callers can pass a MsgBoxStyle combination cast to this type.
    ''' </summary>
    Public Enum MsgBoxTyp
        Fehler = &H10
        Info = &H40
        Sicher = 4
        SicherAbrech = 3
    End Enum

    ''' <summary>
    ''' Index (1 to 3) of the button that gets focus when the form is first shown; set in Action,
    ''' read in Shown and in the Enter handlers.
    ''' </summary>
    Dim _ActiveButton As Integer
    ''' <summary>
    ''' Zero means no button has been pressed yet; otherwise it holds a MsgBoxResult code (1 OK, 2
    ''' Cancel, 6 Yes, 7 No).
    ''' </summary>
    Dim _retAction As Integer
    Dim _FilePath As String
    Dim _Typ As MsgBoxTyp
    ''' <summary>
    ''' Zoom in percent, where 100 is normal size; zero makes SetSizeValue1 skip all resizing.
    ''' </summary>
    Dim _ValueZoom As Integer
    Dim _LongText As String
    Dim _textYes As String = ""
    Dim _textNo As String = ""
    Dim _textOK As String = ""
    Dim _textCancel As String = ""

    ''' <summary>
    ''' The four captions are only stored here; Action assigns them to the buttons according to the
    ''' message type.
    ''' </summary>
    Public Sub New(textYes As String, textNo As String, textOK As String, textCancel As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _textYes = textYes
        _textNo = textNo
        _textOK = textOK
        _textCancel = textCancel
    End Sub

    Public Overloads Function Action(ByVal text As String, ByVal Typ As MsgBoxTyp, ByVal Title As String) As MsgBoxResult
        ' Uses no file path, which hides the Notepad button, and a zoom of 100.
        Return Action(text, Typ, Title, "", 100)
    End Function
    Public Overloads Function Action(ByVal text As String, ByVal Typ As MsgBoxTyp, ByVal Title As String,
                                     FilePath As String, ValueZoom As Integer) As MsgBoxResult
        ' With an empty LongText, the Notepad export writes the label text instead.
        Return Action(text, Typ, Title, FilePath, ValueZoom, "")
    End Function

    Public Overloads Function Action(ByVal text As String, ByVal Typ As MsgBoxTyp, ByVal Title As String,
                                     FilePath As String, ValueZoom As Integer, LongText As String) As MsgBoxResult


        _ValueZoom = ValueZoom
        _LongText = LongText

        If FilePath = "" Then
            bNotepad.Visible = False
        Else
            _FilePath = FilePath
        End If

        Dim BinaryCode As String

        BinaryCode = Convert.ToString(Typ, 2)
        ' Pads the binary string to three digits and reads the third digit from the right, which
        ' is the 4-bit. Because this branch is tested first, 7 ("111") shows the Yes/No layout,
        ' not Yes/No/Cancel.
        If Strings.Left(Strings.Right(StrDup(3, "0") & BinaryCode, 3), 1) = "1" Then
            _Typ = MsgBoxTyp.Sicher
            PictureEdit1.Image = SystemIcons.Exclamation.ToBitmap
            ' The ninth digit from the right is the 256-bit. For example, 260 = "100000100"
            ' focuses btn1 (No); plain 4 focuses btn2 (Yes).
            _ActiveButton = IIf(Strings.Left(Strings.Right(StrDup(9, "0") & BinaryCode, 9), 1) = "1", 1, 2)
            btn1.Text = _textNo ' "Nein"
            btn2.Visible = True
            btn2.Text = _textYes ' "Ja"
            btn3.Visible = False
        ElseIf Strings.Right(BinaryCode, 2) = "11" Then
            _Typ = MsgBoxTyp.SicherAbrech
            PictureEdit1.Image = SystemIcons.Exclamation.ToBitmap
            ' The 256-bit focuses btn2 (No) and the 512-bit (tenth digit) focuses btn1 (Cancel);
            ' with neither bit set, btn3 (Yes) gets focus.
            If Strings.Left(Strings.Right(StrDup(9, "0") & BinaryCode, 9), 1) = "1" Then
                _ActiveButton = 2
            ElseIf Strings.Left(Strings.Right(StrDup(10, "0") & BinaryCode, 10), 1) = "1" Then
                _ActiveButton = 1
            Else
                _ActiveButton = 3
            End If
            btn1.Text = _textCancel ' "Abbrechen"
            btn2.Visible = True
            btn2.Text = _textNo ' "Nein"
            btn3.Visible = True
            btn3.Text = _textYes ' "Ja"
        ElseIf Strings.Left(Strings.Right(StrDup(5, "0") & BinaryCode, 5), 1) = "1" Then
            _Typ = MsgBoxTyp.Fehler
            PictureEdit1.Image = SystemIcons.Error.ToBitmap
            _ActiveButton = 1
            btn1.Text = _textOK ' "OK"
            btn2.Visible = False
            btn3.Visible = False
        Else
            _Typ = MsgBoxTyp.Info
            PictureEdit1.Image = SystemIcons.Information.ToBitmap
            _ActiveButton = 1
            btn1.Text = _textOK ' "OK"
            btn2.Visible = False
            btn3.Visible = False
        End If

        LabelControl1.Text = text
        Me.Text = Title
        ' Reset before showing, so FormClosed can tell that the window was closed without a
        ' button.
        _retAction = 0

        ' This enlargement only lasts when _ValueZoom is zero, because SetSizeValue1 otherwise
        ' overwrites both Width and Height.
        If Len(text) > 2000 Then
            Me.Height = 3 * Me.Height
            Me.Width = 1.2 * Me.Width
        End If

        SetSizeValue1()
        ' ShowDialog blocks until a button handler or the user closes the form; by then _retAction
        ' holds the result.
        ShowDialog()
        Action = _retAction
    End Function

    Private Sub MsgBoxForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' If the form closes without a button, YesNo returns 7 (No), YesNoCancel returns 2 (Cancel)
        ' and every other type returns 1 (OK).
        If _retAction = 0 Then
            If _Typ = MsgBoxTyp.Sicher Then
                _retAction = 7  'Nein
            ElseIf _Typ = MsgBoxTyp.SicherAbrech Then
                _retAction = 2  'Abbrechen
            Else
                _retAction = 1  'OK
            End If
        End If
    End Sub

    Private Sub MsgBoxForm_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim Height As Integer
        Dim btnWidth As Integer

        ' Layout runs only for paints whose rendering origin is (0,0).
        If e.Graphics.RenderingOrigin.X = 0 And e.Graphics.RenderingOrigin.Y = 0 Then
            Height = btn1.Height
            ' Each button width is the measured caption plus 30 pixels, with a minimum of 78.
            btnWidth = CInt(e.Graphics.MeasureString(btn1.Text, btn1.Font).Width + 30)
            btn1.Size = New Size(IIf(btnWidth < 78, 78, btnWidth), Height)
            btnWidth = CInt(e.Graphics.MeasureString(btn2.Text, btn2.Font).Width + 30)
            btn2.Size = New Size(IIf(btnWidth < 78, 78, btnWidth), Height)
            btnWidth = CInt(e.Graphics.MeasureString(btn3.Text, btn3.Font).Width + 30)
            btn3.Size = New Size(IIf(btnWidth < 78, 78, btnWidth), Height)
            Dim GesBreite As Integer
            If _Typ = MsgBoxTyp.Sicher Then
                GesBreite = btn1.Width + btn2.Width + 10
                ' The Yes/No pair is centred with a 10-pixel gap. For example, at form width 400
                ' with btn2 = 78 and btn1 = 90, GesBreite is 178, btn2.Left is 200 - 89 = 111, and
                ' btn1.Left is 111 + 78 + 10 = 199.
                btn2.Location = New Point(Me.Width / 2 - GesBreite / 2, Me.Height - 3.3 * btn1.Height)
                btn1.Location = New Point(btn2.Left + btn2.Width + 10, Me.Height - 3.3 * btn1.Height)
            ElseIf _Typ = MsgBoxTyp.SicherAbrech Then
                GesBreite = btn1.Width + btn2.Width + btn3.Width + 10 + 10
                ' The visual order from left to right is btn3 (Yes), btn2 (No), btn1 (Cancel), all
                ' centred as one block.
                btn3.Location = New Point(Me.Width / 2 - GesBreite / 2, Me.Height - 3.3 * btn1.Height)
                btn2.Location = New Point(btn3.Left + btn3.Width + 10, Me.Height - 3.3 * btn1.Height)
                btn1.Location = New Point(btn2.Left + btn2.Width + 10, Me.Height - 3.3 * btn1.Height)
            Else
                btn1.Location = New Point(Me.Width / 2 - btn1.Width / 2, Me.Height - 3.3 * btn1.Height)
            End If
            bNotepad.Location = New Point(10, btn1.Location.Y)
            ' Shrinks the text area so it ends above the button row, with a bottom gap equal to
            ' its top offset.
            XtraScrollableControl1.Height = btn1.Top - 2 * XtraScrollableControl1.Top

        End If
    End Sub

    Private Sub MsgBoxForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set here rather than in Action because the controls cannot take focus before
        ' the dialog is visible.
        Select Case _ActiveButton
            Case 1
                btn1.Focus()
            Case 2
                btn2.Focus()
            Case 3
                btn3.Focus()
        End Select

    End Sub

    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles btn1.Click
        Select Case _Typ
            Case MsgBoxTyp.SicherAbrech
                _retAction = 2 'Abbrechen
            Case MsgBoxTyp.Sicher
                _retAction = 7 'Nein
            Case Else
                _retAction = 1 'OK
        End Select
        Me.Close()
    End Sub

    Private Sub btn2_Click(sender As Object, e As EventArgs) Handles btn2.Click
        ' btn2 is hidden for the Error and Info types, so those types need no case.
        Select Case _Typ
            Case MsgBoxTyp.SicherAbrech
                _retAction = 7 'Nein
            Case MsgBoxTyp.Sicher
                _retAction = 6  'Ja
        End Select
        Me.Close()
    End Sub
    Private Sub bNotepad_Click(sender As Object, e As EventArgs) Handles bNotepad.Click
        ' The timestamp has one-second resolution, so two exports within the same second write to
        ' the same file name.
        Dim file As String = _FilePath & "\" & "Err_" & Application.ProductName & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".txt"
        Try
            If Dir(file) = "" Then
            End If

            Dim sw As New StreamWriter(file)
            ' The full LongText is preferred; the label text is the fallback.
            sw.WriteLine(IIf(_LongText = "", LabelControl1.Text, _LongText))
            sw.Close()

            Dim p As New Process()
            p.StartInfo.FileName = "notepad.exe"
            p.StartInfo.Arguments = file
            p.Start()
        Catch ex As Exception
            ' Any failure, such as a missing folder or Notepad failing to start, is only reported
            ' and leaves the dialog open.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub SetSizeValue1()
        ' The integer is treated as a Boolean, so any nonzero zoom, including values below 100,
        ' resizes the form.
        If _ValueZoom Then
            Dim def As Single = 8.25
            Dim kor As Single = DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont.Size
            ' The font size grows 1.1 times as fast as the zoom. For example, with a base of 8.25
            ' and zoom 120, the size is 8.25 × (1 + 0.22) = 10.065.
            LabelControl1.Font = New Font(LabelControl1.Font.Name, kor * (1 + 1.1 * (_ValueZoom - 100) / 100))
            btn1.Font = New Font(btn1.Font.Name, kor * (1 + 1.1 * (_ValueZoom - 100) / 100))
            btn2.Font = New Font(btn2.Font.Name, kor * (1 + 1.1 * (_ValueZoom - 100) / 100))
            btn3.Font = New Font(btn3.Font.Name, kor * (1 + 1.1 * (_ValueZoom - 100) / 100))
            bNotepad.Font = New Font(btn2.Font.Name, kor * (1 + 1.4 * (_ValueZoom - 100) / 100))

            Dim Faktor As Double = kor / def * _ValueZoom / 100

            ' The width here is only provisional, because Paint recomputes widths from the
            ' captions. Heights use base 22: with a font size of 8.25 and zoom 120, Faktor is 1.2,
            ' giving 26.4 + 2.2 = 28.6.
            btn1.Size = New Size(78, Faktor * 22 + 0.5 * (_ValueZoom - 100) / 100 * 22)
            btn2.Size = New Size(78, Faktor * 22 + 0.5 * (_ValueZoom - 100) / 100 * 22)
            btn3.Size = New Size(78, Faktor * 22 + 0.5 * (_ValueZoom - 100) / 100 * 22)
            bNotepad.Size = New Size(Faktor * 80 + 0.5 * (_ValueZoom - 100) / 100 * 80, Faktor * 22 + 0.5 * (_ValueZoom - 100) / 100 * 22)
            LabelControl1.Width = LabelControl1.Width + 1 'Wird nicht immer erkannt -> Public Method Error WinForms (Evtl. ist hier das Problem)

            ' If the label fits on the screen, the form hugs it. Otherwise the form takes 80% of
            ' the working width, and the label switches to vertical autosize so the text wraps.
            If LabelControl1.Width + XtraScrollableControl1.Left + 40 < Screen.PrimaryScreen.WorkingArea.Size.Width Then
                Me.Width = LabelControl1.Width + XtraScrollableControl1.Left + 40
                If _FilePath <> "" AndAlso Me.Width < 260 Then Me.Width = 270
            Else
                Me.Width = 0.8 * Screen.PrimaryScreen.WorkingArea.Size.Width
                LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
                LabelControl1.Width = 0.8 * Screen.PrimaryScreen.WorkingArea.Size.Width - (XtraScrollableControl1.Left + 40)
            End If

            ' Room is left for 5.4 button heights besides the label, and the form height is capped
            ' at 90% of the working area.
            If LabelControl1.Height + 5.4 * btn1.Height > 0.9 * Screen.PrimaryScreen.WorkingArea.Size.Height Then
                Me.Height = 0.9 * Screen.PrimaryScreen.WorkingArea.Size.Height
            Else
                Me.Height = LabelControl1.Height + 5.4 * btn1.Height
            End If

        End If
    End Sub

    Private Sub btn3_Click(sender As Object, e As EventArgs) Handles btn3.Click
        Select Case _Typ
            Case MsgBoxTyp.SicherAbrech
                ' btn3 is visible only for the Yes/No/Cancel type, so only that type needs a case.
                _retAction = 6  'Ja
        End Select
        Me.Close()
    End Sub

    Private Sub btn1_Paint(sender As Object, e As PaintEventArgs) Handles btn1.Paint

    End Sub

    Private Sub PictureEdit1_Enter(sender As Object, e As EventArgs) Handles PictureEdit1.Enter
        If _ValueZoom > 100 Then
            ' When zoomed above 100, focus that lands on the picture is passed on with a Tab key
            ' press.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub XtraScrollableControl1_Enter(sender As Object, e As EventArgs) Handles XtraScrollableControl1.Enter
        If _ValueZoom > 100 Then
            ' Redirects focus to the default button, or to the next button if the default one
            ' already has focus.
            Select Case _ActiveButton
                Case 1
                    If btn1.Focused Then
                        btn2.Focus()
                    Else
                        btn1.Focus()
                    End If
                Case 2
                    If btn2.Focused Then
                        btn3.Focus()
                    Else
                        btn2.Focus()
                    End If
                Case 3
                    If btn3.Focused Then
                        btn1.Focus()
                    Else
                        btn3.Focus()
                    End If
            End Select
        End If
    End Sub
End Class
