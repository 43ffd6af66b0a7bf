' Shows a modal message dialog whose icon and buttons depend on bits of the type code, and returns
' the user's choice as a MsgBoxResult number. Action sets up the controls, clears retAction, opens
' the form and returns what the button handlers or FormClosed stored. Setting ActiveButton before
' Action picks the focused button of a yes/no dialog. When a folder is given, the Notepad button
' saves the text there and opens it.
Imports System.Drawing

Public Class MsgBoxFormGALBEVIK


    ''' <summary>
    ''' Button to focus on show (1, 2 or 3); 0 means no preset, and Action resets it to 0 after each
    ''' dialog.
    ''' </summary>
    Private btnActive As Integer

    ''' <summary>
    ''' Result returned by Action: 1 for OK, 6 for yes, 7 for no.
    ''' </summary>
    Private retAction As Int32
    Private pFilePath As String

    Private Typ As MsgBoxTyp
    ''' <summary>
    ''' The values are bit weights that Action tests in the binary form of the code.
    ''' </summary>
    Public Enum MsgBoxTyp
        Fehler = 16
        Info = 64
        Sicher = 4
        OKOnly = 0
    End Enum

    Public Function Action(ByVal pText As String, ByVal pTyp As MsgBoxTyp, ByVal pTitle As String) As MsgBoxResult
        Return Action(pText, pTyp, pTitle, "")
    End Function

    Public Function Action(ByVal pText As String, ByVal pTyp As MsgBoxTyp, ByVal pTitle As String, ByVal pFilePath As String) As MsgBoxResult
        If pFilePath = "" Then
            bNotepad.Visible = False
        Else
            Me.pFilePath = pFilePath
        End If

        Dim BinValue As String = Convert.ToString(CInt(pTyp), 2)
        ' The "1" or "0" digit converts implicitly to Boolean; for 4 the string is "100", so the 4
        ' bit is set.
        If Strings.Left(Strings.Right(BinValue, 3), 1) Then
            Typ = MsgBoxTyp.Sicher
            picInfomation.Image = SystemIcons.Exclamation.ToBitmap
            ' For 4 the string "100" is shorter than nine digits, so Right returns it whole and
            ' its leading "1" selects button 1 ("Nein").
            If btnActive = 0 Then btnActive = IIf(Strings.Left(Strings.Right(BinValue, 9), 1) = "1", 1, 2)

            btn1.Text = "Nein"
            btn2.Visible = True
            btn2.Text = "Ja"

        ElseIf Strings.Left(Strings.Right(BinValue, 5), 1) = "1" Then
            Typ = MsgBoxTyp.Fehler
            picInfomation.Image = SystemIcons.Error.ToBitmap
            btnActive = 1
            btn1.Text = "Ok"
            btn2.Visible = False

        ElseIf Strings.Left(Strings.Right(BinValue, 7), 1) = "1" Then
            Typ = MsgBoxTyp.Info
            picInfomation.Image = SystemIcons.Information.ToBitmap
            btnActive = 1
            btn1.Text = "Ok"
            btn2.Visible = False
        Else
            Typ = MsgBoxTyp.OKOnly
            picInfomation.Image = Nothing
            btnActive = 1
            btn1.Text = "Ok"
            btn2.Visible = False
        End If

        UcRTF1.Value = pText
        Me.Text = pTitle
        ' Cleared so that FormClosed can tell whether a button has already set a result.
        retAction = 0
        ' Grows relative to the current size, e.g. 200 by 300 becomes 600 high and 360 wide.
        If Len(pText) > 2000 Then
            Me.Height = 3 * Me.Height
            Me.Width = CInt(1.2 * Me.Width)
        End If
        Me.ShowDialog()
        btnActive = 0

        Return retAction
    End Function


    Public WriteOnly Property ActiveButton() As Integer
        Set(ByVal value As Integer)
            btnActive = value
        End Set
    End Property

    Private Sub MsgBoxForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing without a button, or through btn3, counts as no for yes/no dialogs and as OK
        ' otherwise.
        If retAction = 0 Then
            If Typ = MsgBoxTyp.Sicher Then
                retAction = 7
            Else
                retAction = 1
            End If
        End If
    End Sub

    Private Sub MsgBoxForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs after ShowDialog displays the form, so the focus set here takes effect.
        Select Case btnActive
            Case 2
                btn2.Focus()
            Case 3
                btn3.Focus()
            Case Else
                btn1.Focus()
        End Select
    End Sub

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        If Typ = MsgBoxTyp.Sicher Then
            retAction = 7
        Else
            retAction = 1
        End If
        Me.Close()
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        ' btn2 is the "Ja" button only in yes/no dialogs; otherwise it is hidden.
        If Typ = MsgBoxTyp.Sicher Then
            retAction = 6
        Else
            retAction = 1
        End If

        Me.Close()
    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        Me.Close()
    End Sub

    Private Sub bNotepad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNotepad.Click
        ' Only reachable when Action received a path, since the button is hidden otherwise.
        Dim pDataFile As String = pFilePath & "\Err.txt"

        Try
            ' Any existing file is removed first, and the StreamWriter then writes the text to a
            ' new file.
            If Dir(pDataFile) <> "" Then
                My.Computer.FileSystem.DeleteFile(pDataFile)
            End If

            Dim sWriter As New System.IO.StreamWriter(pDataFile)
            sWriter.WriteLine(UcRTF1.Value)
            sWriter.Close()
            System.Diagnostics.Process.Start("notepad.exe", pDataFile)

        Catch
            ' Any failure to delete, write or start Notepad ends up here.
            MsgBox("Notepad.exe könnte nicht geöffnet werden.")
        End Try

    End Sub



End Class
