' Modal yes/no dialog that asks for a cancellation reason. Run sets texts for the two known types
' and shows the form modally. It then returns True only if OK closed it, in which case it copies
' the entered reason into kommentarStorno. For both known types, OK stays disabled until the
' reason holds non-blank text.
Imports System.Windows.Forms

Public Class F_Message_RTF
    ''' <summary>
    ''' Set by the button handlers and read by Run after ShowDialog returns; closing by other means
    ''' leaves it False.
    ''' </summary>
    Dim resultOK As Boolean = False
    Dim TYPE As String = ""

    Public kommentarStorno As String = ""

    ''' <summary>
    ''' For any other pTyp, the designer texts and OK-button state stay unchanged and no reason is
    ''' required.
    ''' </summary>
    Public Function Run(pTyp As String) As Boolean
        TYPE = pTyp
        If TYPE = "VORZ_STORNO" Then
            Me.Text = "Stornieren"
            lblMessage.Text = MidetorLocCore.C_Loc.MeldungText("SF-V-10")
            Me.gbKommentar.Text = "Begründung Storno"
            Me.bOk.Text = "Ja"
            Me.bOk.Enabled = False
            Me.bSchliessen.Text = "Nein"
        ElseIf TYPE = "RECH_STORNO" Then
            Me.Text = "Stornieren"
            lblMessage.Text = MidetorLocCore.C_Loc.MeldungText("SF-V-10")
            Me.gbKommentar.Text = "Begründung Storno"
            Me.bOk.Text = "Ja"
            Me.bOk.Enabled = False
            Me.bSchliessen.Text = "Nein"
        End If
        Me.ShowDialog()

        If resultOK = True Then
            kommentarStorno = Me.ucrKommentar.Value
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub bOK_Click(sender As System.Object, e As System.EventArgs) Handles bOk.Click
        resultOK = True
        Me.Close()
    End Sub
    Private Sub bSchliessen_Click(sender As System.Object, e As System.EventArgs) Handles bSchliessen.Click
        resultOK = False
        Me.Close()
    End Sub


    ''' <summary>
    ''' Re-evaluated on each edit: a whitespace-only reason disables OK again. Other types leave the
    ''' button untouched.
    ''' </summary>
    Private Sub ucrKommentar_Text_Changed() Handles ucrKommentar.Text_Changed
        If TYPE = "VORZ_STORNO" Then
            If Me.ucrKommentar.Value.Trim = "" Then
                Me.bOk.Enabled = False
            Else
                Me.bOk.Enabled = True
            End If
        ElseIf TYPE = "RECH_STORNO" Then
            If Me.ucrKommentar.Value.Trim = "" Then
                Me.bOk.Enabled = False
            Else
                Me.bOk.Enabled = True
            End If
        End If
    End Sub


End Class
