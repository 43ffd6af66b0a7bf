''' <summary>
''' A modal dialog that asks how to import under a protocol number and hands the choice back to the
''' caller. Run loads the texts for the four radio options and preselects option 2. It enables the
''' other three options only when existFileInMDB in mode 2 returns a nonzero value, then shows the
''' dialog. The OK handler checks the number entered for option 2 and sets bolOK. Run then maps the
''' selection to a type code 2 to 5 through the ByRef parameter and returns either the negated
''' pIdKopf or the number kept in m_strActNames(0).
''' </summary>
Public Class F_Steh_Imp
    ''' <summary>
    ''' Set only by the OK handler after its checks pass; Run reads it after ShowDialog returns to
    ''' tell a confirmed choice from a cancel or a plain window close.
    ''' </summary>
    Dim bolOK As Boolean = False
    ''' <summary>
    ''' Single slot holding, as text, the mode 1 result of existFileInMDB for the entered number; it
    ''' is filled only when option 2 is confirmed, and Run converts it back with CInt.
    ''' </summary>
    Dim m_strActNames(0) As String
    ''' <summary>
    ''' Returns 0 with type 0 when not confirmed; options 0, 1 and 3 return the negated header id,
    ''' e.g. pIdKopf 17 gives -17 with type 2, 3 or 5 respectively.
    ''' </summary>
    Public Function Run(pListname As String, ByRef pSelectTypByRef As Integer, pIdKopf As Int32) As Integer

        Dim intReturn As Integer = 0
        MidetorLocCore.C_Loc.LoadFormStrings(Me)

        Dim colMsg As Collection = MidetorLocCore.C_Loc.LoadColString(1, "2897,2898,2899,5418")
        ' 2897 = Stämme anschließen $ 
        ' 2898 = Protkoll überschreiben $
        ' 2899 = Ein Protokol mit diesem Nummer existiert bereits. Bitte geben sie einen anderen Nummer ein.$
        ' 5418 = Nur Neue stämme anschließen $


        Me.rgOption.Properties.Items(0).Description = colMsg("2897")            'Stämme anschließen 
        Me.rgOption.Properties.Items(1).Description = colMsg("2898")            'Protkoll überschreiben 
        Me.rgOption.Properties.Items(2).Description = colMsg("2899")            'Ein Protokol mit diesem Nummer existiert bereits. Bitte geben sie einen anderen Nummer ein.$
        Me.rgOption.Properties.Items(3).Description = colMsg("5418")            'Nur neue Stämme anschließen

        ' Option 2 stays enabled in both branches below, so it is the only choice left when
        ' existFileInMDB returns 0.
        Me.rgOption.SelectedIndex = 2
        Me.gcMain.Text = "Protokoll-Nr : " & pListname
        Me.uctNummer.Value = pListname

        If C_Steh.existFileInMDB(pListname, 2) = 0 Then
            Me.rgOption.Properties.Items(0).Enabled = False
            Me.rgOption.Properties.Items(1).Enabled = False
            Me.rgOption.Properties.Items(2).Enabled = True
            Me.rgOption.Properties.Items(3).Enabled = False
        Else
            Me.rgOption.Properties.Items(0).Enabled = True
            Me.rgOption.Properties.Items(1).Enabled = True
            Me.rgOption.Properties.Items(2).Enabled = True
            Me.rgOption.Properties.Items(3).Enabled = True
        End If

        Me.uctNummer.Focus()

        LanviVo.C_Position.LoadFormDX(Me)

        ' Blocks until the form closes; everything after this depends on bolOK.
        Me.ShowDialog()

        If bolOK = True Then
            If Me.rgOption.SelectedIndex = 0 Then
                intReturn = -1 * pIdKopf
                pSelectTypByRef = 2
            ElseIf Me.rgOption.SelectedIndex = 1 Then
                intReturn = -1 * pIdKopf
                pSelectTypByRef = 3
            ElseIf Me.rgOption.SelectedIndex = 2 Then
                intReturn = CInt(m_strActNames(0))
                pSelectTypByRef = 4
            ElseIf Me.rgOption.SelectedIndex = 3 Then
                intReturn = -1 * pIdKopf
                pSelectTypByRef = 5
            End If
        Else
            intReturn = 0
            pSelectTypByRef = 0
        End If

        Return intReturn

    End Function
    Private Sub bOK_Click(sender As System.Object, e As System.EventArgs) Handles sbOK.Click
        ' Only option 2 uses the entered number, so only it needs the required-field and existence
        ' checks; the other options confirm at once.
        If Me.rgOption.SelectedIndex = 2 Then
            If LanviVo.C_Layout.RequiredCheckDX("", Me.gcMain) = False Then
                Exit Sub
            End If
            Me.uctNummer.Value = Trim(Me.uctNummer.Value)
            m_strActNames(0) = CStr(C_Steh.existFileInMDB(Me.uctNummer.Value, 1))
            ' A negative result means the number is already taken; the dialog stays open so the
            ' user can enter another.
            If CLng(m_strActNames(0)) < 0 Then
                LanviVo.C_MssgBox.ucMssgBox("Die Protokollnummer existiert bereits!", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Me.uctNummer.Focus()
                Exit Sub
            End If
        End If
        bolOK = True
        Me.Close()

    End Sub
    Private Sub sbCancel_Click(sender As System.Object, e As System.EventArgs) Handles sbCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The number field is editable only for option 2, the one option whose result comes from the
    ''' entered number.
    ''' </summary>
    Private Sub rgOption_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles rgOption.SelectedIndexChanged
        If Me.rgOption.SelectedIndex = 2 Then
            Me.uctNummer.ValueLock = False
        Else
            Me.uctNummer.ValueLock = True
        End If
    End Sub
    Private Sub uctNummer_ValueChanged() Handles uctNummer.ValueChanged

    End Sub
    ''' <summary>
    ''' Runs on every close path, OK or cancel, saving the position that LoadFormDX restored in Run.
    ''' </summary>
    Private Sub F_Steh_Imp_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub
End Class
