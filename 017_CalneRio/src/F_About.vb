' Shows a modal About dialog that fills its labels with version, database, licence-holder and
' localized texts. Run fills the labels, starts a shared timer that fades the form in, blocks in
' ShowDialog, then disposes the form. Escape, a mouse-down on the form and clicks on the picture
' close it.
Imports DevExpress.XtraEditors
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore

'NG exists
''' <summary>
''' About-Form
''' </summary>
Public Class F_About
    Inherits XtraForm

    Public Function Run()
        lcVersion.Text = "Version: " + Application.ProductVersion
        ' The language code picks which MELDUNGEN column supplies the "licensed for" text below.
        Dim lang As String = C_Loc.Language

        ' With no server name, the database host and instance fields and their labels are hidden
        ' rather than left empty.
        If C_ConnStr.GetServerName <> "" Then
            txtDatasource.Text = C_ConnStr.GetServerName
            txtInstance.Text = C_ConnStr.GetDBName
        Else
            txtDatasource.Visible = False
            lcDBHost.Visible = False
            lcDBInstance.Visible = False
            txtInstance.Visible = False
        End If
        Dim fn As String = ""
        Dim ln As String = ""
        Dim dep As String = ""
        Dim comp As String = ""

        Dim l As New C_Licence
        Dim licence As String = ""
        l.Lizenz(licence, fn, ln, comp, dep)
        ' The company is prefixed to the department with a space, so company "A" and department
        ' "B" give "A B", and the label reads "fn, ln, A B".
        If comp <> "" Then
            dep = comp & IIf(dep = "", "", " ") & dep
        End If
        lcLizenziertInfo.Text = fn & IIf(ln = "", "", ", " & ln) & IIf(dep = "", "", ", " & dep)


        Dim sqlText As String = " TEXT "

        ' Other languages keep the default column " TEXT ".
        Select Case lang
            Case "GB"
                sqlText = "TEXT_GB"
            Case "FR"
                sqlText = "TEXT_FR"

        End Select


        lcCopyright.Text = C_Loc.MeldungText("In-GL-03{" & Now.Year & "}")

        ' Only the first column of the first row returned is shown.
        lcLizenziertFur.Text = C_Data.Table("SELECT " & sqlText & " FROM MELDUNGEN WHERE NUMMER = 'IN-GL-41'").Rows(0)(0).ToString

        Dim collTexts = C_Loc.LoadColString(2, "193,717,718", "")
        lcDBHost.Text = collTexts.Item("717")
        lcDBInstance.Text = collTexts.Item("718")
        lcWFP.Text = collTexts.Item("193")
        ' The form starts invisible, and the timer raises Opacity toward 1 while the dialog is
        ' open.
        Me.Opacity = 0.0

        Dim s As New Timer With {.Tag = Me, .Interval = 20}
        AddHandler s.Tick, AddressOf tmr_Tick
        s.Start()

        Me.ShowDialog()
        Run = True
        Me.Dispose()
    End Function

    ''' <summary>
    ''' The timer carries its form in Tag. Each 20 ms tick adds 0.07, and the 15th tick (0.98 +
    ''' 0.07) reaches 0.99, so Tag is cleared and the next tick stops the timer.
    ''' </summary>
    Private Shared Sub tmr_Tick(sender As Object, e As EventArgs)
        ' get parameters
        Dim s = TryCast(sender, Timer)
        Dim f = TryCast(s.Tag, Form)
        If Equals(f, Nothing) Then
            s.Stop()
            Exit Sub
        End If
        Try
            ' change opacity
            f.Opacity += 0.07
            If f.Opacity >= 0.99 Then s.Tag = Nothing
        Catch
        End Try
    End Sub


    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        ' close form if esacape key is pressed
        If e.KeyData = Keys.Escape Then

            e.Handled = True
            Me.Close()
        End If
        MyBase.OnKeyDown(e)
    End Sub

    ''' <summary>
    ''' any mousedown closes About-Form
    ''' </summary>
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        Me.Close()
    End Sub


#Region "IO"

    Private Sub PictureEdit2_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureEdit1.MouseClick
        Me.Close()
    End Sub

    Private Sub PictureEdit2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureEdit1.MouseDown
        Me.Close()
    End Sub

    Private Sub PictureEdit2_EditValueChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub tcAbout_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

#End Region

    Private Sub PictureEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles PictureEdit1.EditValueChanged

    End Sub

    ''' <summary>
    ''' Focus is moved to lcWFP, so the read-only info boxes never keep the caret.
    ''' </summary>
    Private Sub txt_Enter(sender As Object, e As EventArgs) Handles txtDatasource.Enter, txtInstance.Enter
        lcWFP.Focus()
    End Sub
End Class
