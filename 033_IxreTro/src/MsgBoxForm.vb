''' <summary>
''' Shows a modal message dialog with one, two or three localized buttons and returns the choice as
''' a MsgBoxResult. Action decodes the type's bits into an icon, a button layout, a focus target and
''' Typ. It then sizes the form for the zoom and blocks in ShowDialog. The click handlers and
''' FormClosed write retAction, which Action returns after the dialog closes. Paint sizes the
''' buttons from their captions and places them, and an optional folder enables dumping the message
''' to a text file opened in Notepad.
''' </summary>
Public Class MsgBoxForm
    ''' <summary>
    ''' Control focused on Shown: 1 to 3 for btn1 to btn3, -1 for the label.
    ''' </summary>
    Private btnActive As Integer
    ''' <summary>
    ''' Result handed back by Action; 0 means nothing has set it yet.
    ''' </summary>
    Private retAction As Integer
    Private FilePath As String
    Private Typ As MsgBoxTyp
    ''' <summary>
    ''' Zoom percent; 100 keeps default font sizes, 0 skips SetSizeValue1 entirely.
    ''' </summary>
    Private ValueZoom As Integer
    Private LongText As String

    ''' <summary>
    ''' The values equal MsgBoxStyle Critical, Information, YesNo and YesNoCancel, so extra style
    ''' bits can travel in the same number.
    ''' </summary>
    Public Enum MsgBoxTyp
        Fehler = 16
        Info = 64
        Sicher = 4
        SicherAbrech = 3
    End Enum

    Private ReadOnly _textYes As String
    Private ReadOnly _textNo As String
    Private ReadOnly _textOK As String
    Private ReadOnly _textCancel As String

    Public Sub New(pTextYes As String, pTextNo As String, pTextOK As String, pTextCancel As String)
        MyBase.New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _textYes = pTextYes
        _textNo = pTextNo
        _textOK = pTextOK
        _textCancel = pTextCancel
    End Sub

    Public Function Action(ByVal pText As String, ByVal pTyp As MsgBoxTyp, ByVal pTitle As String) As MsgBoxResult
        Return Action(pText, pTyp, pTitle, "", 100)
    End Function

    Public Function Action(ByVal pText As String, ByVal pTyp As MsgBoxTyp, ByVal pTitle As String, pFilePath As String, ByVal pValueZoom As Integer) As MsgBoxResult
        Return Action(pText, pTyp, pTitle, pFilePath, pValueZoom, "")
    End Function

    Public Function Action(ByVal pText As String, ByVal pTyp As MsgBoxTyp, ByVal pTitle As String, pFilePath As String, ByVal pValueZoom As Integer, ByVal pLongText As String) As MsgBoxResult
        Dim bin As String
        ValueZoom = pValueZoom
        LongText = pLongText
        If pFilePath = "" Then
            bNotepad.Visible = False
        Else
            FilePath = pFilePath
        End If

        ' Each test below left-pads this base-2 string and takes the first of its last n
        ' characters, which is the bit of value 2^(n-1).
        bin = Convert.ToString(pTyp, 2)

        ' Order matters because the bits overlap: 3 (binary 11) lacks bit 4 and reaches the next
        ' test, but 7 (binary 111) would be taken as Sicher. Example: 4 + 256 = 260, binary
        ' 100000100, sets bits 4 and 256, so btn1 (No) gets focus instead of Yes.
        If Strings.Left(Strings.Right(StrDup(3, "0") & bin, 3), 1) = "1" Then
            Typ = MsgBoxTyp.Sicher
            PictureEdit1.Image = SystemIcons.Exclamation.ToBitmap
            If Strings.Left(Strings.Right(StrDup(9, "0") & bin, 9), 1) = "1" Then
                btnActive = 1
            Else
                btnActive = 2
            End If

            btn1.Text = _textNo
            btn2.Visible = True
            btn2.Text = _textYes
            btn3.Visible = False
        ElseIf Microsoft.VisualBasic.Right(bin, 2) = "11" Then
            Typ = MsgBoxTyp.SicherAbrech
            PictureEdit1.Image = SystemIcons.Exclamation.ToBitmap
            ' Default focus is Yes on btn3; bit 256 moves it to No, bit 512 to Cancel, and 256
            ' wins if both are set.
            If Strings.Left(Strings.Right(StrDup(9, "0") & bin, 9), 1) = "1" Then
                btnActive = 2
            ElseIf Strings.Left(Strings.Right(StrDup(10, "0") & bin, 10), 1) = "1" Then
                btnActive = 1
            Else
                btnActive = 3
            End If
            btn1.Text = _textCancel
            btn2.Visible = True
            btn2.Text = _textNo
            btn3.Visible = True
            btn3.Text = _textYes
        ElseIf Strings.Left(Strings.Right(StrDup(5, "0") & bin, 5), 1) = "1" Then
            Typ = MsgBoxTyp.Fehler
            PictureEdit1.Image = SystemIcons.Error.ToBitmap
            btnActive = 1
            btn1.Text = _textOK
            btn2.Visible = False
            btn3.Visible = False
        Else
            Typ = MsgBoxTyp.Info
            PictureEdit1.Image = SystemIcons.Information.ToBitmap
            ' Bit 256 focuses the label instead of OK.
            If Strings.Left(Strings.Right(StrDup(9, "0") & bin, 9), 1) = "1" Then
                btnActive = -1
            Else
                btnActive = 1
            End If
            btn1.Text = _textOK
            btn2.Visible = False
            btn3.Visible = False
        End If
        LabelControl1.Text = pText
        Me.Text = pTitle
        ' Reset so FormClosed can tell whether a click already set the result.
        retAction = 0
        ' SetSizeValue1 overwrites Width and Height unless ValueZoom is 0, so this enlargement
        ' only lasts at zoom 0.
        If Len(pText) > 2000 Then
            Me.Height = 3 * Me.Height
            Me.Width = 1.2 * Me.Width
        End If

        SetSizeValue1()
        Me.ShowDialog()
        ' The Integer converts to the MsgBoxResult of equal value, such as 6 for Yes or 7 for No.
        Return retAction

    End Function

    Private Sub MsgBoxForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing without a button click returns 7 for Sicher, 2 for SicherAbrech and 1 for
        ' every other type.
        If retAction = 0 Then
            If Typ = MsgBoxTyp.Sicher Then
                retAction = 7
            ElseIf Typ = MsgBoxTyp.SicherAbrech Then
                retAction = 2
            Else
                retAction = 1
            End If

        End If
    End Sub
    Private Sub MsgBoxForm_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim btnHeight As Integer
        Dim btnWidth As Integer
        ' Layout runs only for draws whose rendering origin is 0,0.
        If e.Graphics.RenderingOrigin.X <> 0 Or e.Graphics.RenderingOrigin.Y <> 0 Then
            Exit Sub
        End If
        btnHeight = btn1.Height


        ' Caption width plus 30, at least 78: a caption measuring 40 gives 78, one measuring 60
        ' gives 90.
        btnWidth = e.Graphics.MeasureString(btn1.Text, btn1.Font).Width + 30

        btn1.Size = New Size(IIf(btnWidth < 78, 78, btnWidth), btnHeight)
        btnWidth = e.Graphics.MeasureString(btn2.Text, btn2.Font).Width + 30
        btn2.Size = New Size(IIf(btnWidth < 78, 78, btnWidth), btnHeight)
        btnWidth = e.Graphics.MeasureString(btn3.Text, btn3.Font).Width + 30
        btn3.Size = New Size(IIf(btnWidth < 78, 78, btnWidth), btnHeight)

        ' Buttons are centred with 10-pixel gaps, Yes leftmost and btn1 rightmost, 3.3 button
        ' heights above the bottom edge.
        If Typ = MsgBoxTyp.Sicher Then
            Dim a As Integer = btn1.Width + btn2.Width + 10
            btn2.Location = New Point(Me.Width / 2 - a / 2, Me.Height - 3.3 * btn1.Height)
            btn1.Location = New Point(btn2.Left + btn2.Width + 10, Me.Height - 3.3 * btn1.Height)
        ElseIf Typ = MsgBoxTyp.SicherAbrech Then
            Dim a As Integer = btn1.Width + btn2.Width + btn3.Width + 10 + 10
            btn3.Location = New Point(Me.Width / 2 - a / 2, Me.Height - 3.3 * btn1.Height)
            btn2.Location = New Point(btn3.Left + btn3.Width + 10, Me.Height - 3.3 * btn1.Height)
            btn1.Location = New Point(btn2.Left + btn2.Width + 10, Me.Height - 3.3 * btn1.Height)
        Else
            btn1.Location = New Point(Me.Width / 2 - btn1.Width / 2, Me.Height - 3.3 * btn1.Height)
        End If
        bNotepad.Location = New Point(10, btn1.Location.Y)
        ' Ends the message area above the buttons with a gap equal to its own top offset.
        XtraScrollableControl1.Height = btn1.Top - 2 * XtraScrollableControl1.Top
    End Sub
    Private Sub MsgBoxForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Select Case btnActive
            Case 1
                btn1.Focus()
            Case 2
                btn2.Focus()
            Case 3
                btn3.Focus()
            Case -1
                LabelControl1.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' btn1 always carries the dismiss caption, so it returns No (7), Cancel (2) or OK (1).
    ''' </summary>
    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles btn1.Click
        Select Case Typ
            Case MsgBoxTyp.Sicher
                retAction = 7
            Case MsgBoxTyp.SicherAbrech
                retAction = 2
            Case Else
                retAction = 1
        End Select
        Me.Close()
    End Sub

    ''' <summary>
    ''' For the single-button types btn2 is hidden, and retAction would stay 0 until FormClosed
    ''' fills it.
    ''' </summary>
    Private Sub btn2_Click(sender As Object, e As EventArgs) Handles btn2.Click
        Select Case Typ
            Case MsgBoxTyp.Sicher
                retAction = 6
            Case MsgBoxTyp.SicherAbrech
                retAction = 7
            Case Else
        End Select
        Me.Close()
    End Sub

    Private Sub bNotepad_Click(sender As Object, e As EventArgs) Handles bNotepad.Click
        ' StreamWriter overwrites any existing file with this second-precise name.
        Dim strPath As String = FilePath & "\Err_" & Application.ProductName & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".txt"
        Try
            If Dir(strPath, FileAttribute.Normal) <> "" Then
            End If
            Dim swFile As New System.IO.StreamWriter(strPath)
            ' LongText, when given, replaces the shown text in the file.
            swFile.WriteLine(IIf(LongText = "", LabelControl1.Text, LongText))
            swFile.Close()

            Process.Start("notepad.exe", strPath)
        Catch ex As Exception
            ' Write or launch failures are only reported; the dialog stays open.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub SetSizeValue1()
        Dim StartZoomSize As Single
        Dim startFontSmall As Single
        Dim Factor As Double

        If ValueZoom = 0 Then
            Exit Sub
        End If

        StartZoomSize = 8.25
        startFontSmall = DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont.Size

        ' Size = default × (1 + 1.1 × (zoom − 100) / 100); with default 8.25 at zoom 150 that is
        ' 8.25 × 1.55 ≈ 12.79.
        LabelControl1.Font = New Font(LabelControl1.Font.Name, CSng(startFontSmall * (1 + 1.1 * (ValueZoom - 100) / 100)))
        btn1.Font = New Font(btn1.Font.Name, CSng(startFontSmall * (1 + 1.1 * (ValueZoom - 100) / 100)))
        btn2.Font = New Font(btn2.Font.Name, CSng(startFontSmall * (1 + 1.1 * (ValueZoom - 100) / 100)))
        btn3.Font = New Font(btn3.Font.Name, CSng(startFontSmall * (1 + 1.1 * (ValueZoom - 100) / 100)))
        ' The Notepad caption scales by 1.4 instead: 8.25 × 1.7 ≈ 14.03 at zoom 150.
        bNotepad.Font = New Font(btn2.Font.Name, CSng(startFontSmall * (1 + 1.4 * (ValueZoom - 100) / 100)))

        ' Factor is 1 at zoom 100 with an 8.25 default font, keeping height 22; at zoom 150 it is
        ' 1.5 and heights become 22 × 1.75, about 38. Widths set to 78 here are replaced on the
        ' next Paint.
        Factor = (startFontSmall / StartZoomSize) * (ValueZoom / 100)
        btn1.Size = New Size(78, 22 * (Factor + 0.5 * (ValueZoom - 100) / 100))
        btn2.Size = New Size(78, 22 * (Factor + 0.5 * (ValueZoom - 100) / 100))
        btn3.Size = New Size(78, 22 * (Factor + 0.5 * (ValueZoom - 100) / 100))
        bNotepad.Size = New Size(80 * (Factor + 0.5 * (ValueZoom - 100) / 100), 22 * (Factor + 0.5 * (ValueZoom - 100) / 100))

        LabelControl1.Width += 1
        ' The form hugs the label plus its left offset and a 40-pixel margin when that fits the
        ' working width; with a file path set, widths under 260 become 270.
        If LabelControl1.Width + XtraScrollableControl1.Left + 40 <
            Screen.PrimaryScreen.WorkingArea.Size.Width Then
            Me.Width = LabelControl1.Width + XtraScrollableControl1.Left + 40
            If FilePath <> "" Then
                If Width < 260 Then
                    Me.Width = 270
                End If
            End If
        Else
            ' Otherwise the form takes 80% of the working width and the label wraps, growing
            ' vertically.
            Me.Width = 0.8 * Screen.PrimaryScreen.WorkingArea.Size.Width
            LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
            LabelControl1.Width = 0.8 * Screen.PrimaryScreen.WorkingArea.Size.Width - (XtraScrollableControl1.Left + 40)

        End If

        ' Label height plus 5.4 button heights, capped at 90% of the working height.
        If LabelControl1.Height + 5.4 * btn1.Height > 0.9 * Screen.PrimaryScreen.WorkingArea.Size.Height Then
            Me.Height = 0.9 * Screen.PrimaryScreen.WorkingArea.Size.Height
        Else
            Me.Height = LabelControl1.Height + 5.4 * btn1.Height

        End If

    End Sub

    ''' <summary>
    ''' Only the three-button layout shows btn3, as Yes (6).
    ''' </summary>
    Private Sub btn3_Click(sender As Object, e As EventArgs) Handles btn3.Click
        Select Case Typ
            Case MsgBoxTyp.SicherAbrech
                retAction = 6

            Case Else
        End Select
        Me.Close()
    End Sub

    Private Sub btn1_Paint(sender As Object, e As PaintEventArgs) Handles btn1.Paint

    End Sub

    Private Sub PictureEdit1_Enter(sender As Object, e As EventArgs) Handles PictureEdit1.Enter
        ' Above zoom 100, focus arriving on the picture is passed on by a Tab key press.
        If ValueZoom > 100 Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub XtraScrollableControl1_Enter(sender As Object, e As EventArgs) Handles XtraScrollableControl1.Enter
        ' Above zoom 100, focus entering the message area goes to the default button, or to the
        ' next one if it already has focus, or to the label for -1.
        If ValueZoom > 100 Then
            Select Case btnActive
                Case 1
                    If btn1.Focused = True Then
                        btn2.Focus()
                    Else
                        btn1.Focus()
                    End If

                Case 2
                    If btn2.Focused = True Then
                        btn3.Focus()
                    Else
                        btn2.Focus()
                    End If
                Case 3
                    If btn3.Focused = True Then
                        btn1.Focus()
                    Else
                        btn3.Focus()
                    End If
                Case -1
                    LabelControl1.Focus()
            End Select
        End If
    End Sub
End Class
