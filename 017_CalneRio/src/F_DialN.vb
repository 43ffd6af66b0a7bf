' Dialog that lets the user pick one of an address's stored phone or mobile numbers and shows call
' status. Run is the entry point: it loads the address, fills the number chooser from a UNION ALL
' query built in code, and then shows the form. Dial status changes reach TapiStatusChanged, which
' moves to the UI thread and switches the button states through EnableButtons. Closing is blocked
' while the close button is disabled.
Imports DevExpress.XtraEditors

Public Class F_DialN

    Delegate Sub SetStatusCallback(ByVal status As Integer)

    Private ColString As New Collection
    Private ID_ADR As Integer
    Private tlSelNodeKey As String

    ''' <summary>
    ''' Precondition: _ID_ADR must match an existing ADR row, because Rows(0) is read without a
    ''' check.
    ''' </summary>
    Public Sub Run(ByVal _ID_ADR As Integer, ByVal _tlSelNodeKey As String)

        ' Only shown forms appear in OpenForms, so this new instance is not found here. A match
        ' means a dialog of the same name is already open; it is brought forward and this call
        ' ends without loading anything.
        For i = 0 To Application.OpenForms.Count - 1
            If Application.OpenForms(i).Name = Me.Name Then
                Application.OpenForms(i).BringToFront()
                LanviVo.C_MssgBox.Meldung("FE-G1-22", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
        Next

        Me.ID_ADR = _ID_ADR
        Me.tlSelNodeKey = _tlSelNodeKey
        For i = Application.OpenForms.Count - 1 To 0 Step -1
            If Application.OpenForms(i).GetType.Name = "F_Dial" Then
                CType(Application.OpenForms(i), F_DialN).Close()
            End If
        Next

        ' The keys loaded here are the ones looked up later with ColString("..."), both for the
        ' number labels and for the status texts.
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "97,99,992,993,994,995,1231,1232,1233,1234,1235", "")
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        LanviVo.C_Position.LoadFormDX(Me)

        Dim SELECT_String As String = ""
        uchNumber.Value = ""
        Dim dtAdr As DataTable = DorlaVex.C_Data.Table("SELECT KURZBEZEICHNUNG,TELEFON,TELEFON_PRIVAT,TELEFON_GESCH,MOBIL,MOBIL_PRIVAT,MOBIL_GESCH FROM ADR WHERE ID = " & ID_ADR)
        uctContact.Value = dtAdr.Rows(0)("KURZBEZEICHNUNG").ToString
        ' The six blocks below run in the same column order. Each non-empty number adds one row,
        ' with ID 1 for the phone columns and ID 2 for the mobile columns, and quotes doubled in
        ' both the number and its label. The first non-empty number becomes the default selection.
        ' For example, if only MOBIL is "0171 23", the query is a single "SELECT 2 AS ID,'0171 23'
        ' AS NUMMER,..." and the chooser is preset to "0171 23".
        If dtAdr.Rows(0)("TELEFON").ToString <> "" Then
            SELECT_String = SELECT_String & IIf(SELECT_String = "", "", " UNION ALL ") & "SELECT 1 AS ID,'" & dtAdr.Rows(0)("TELEFON").ToString.Replace("'", "''") & "' AS NUMMER,'" & Replace(CStr(ColString("97")), "'", "''") & "' AS LANG"
            If uchNumber.Value = "" Then uchNumber.Value = dtAdr.Rows(0)("TELEFON").ToString
        End If
        If dtAdr.Rows(0)("TELEFON_PRIVAT").ToString <> "" Then
            SELECT_String = SELECT_String & IIf(SELECT_String = "", "", " UNION ALL ") & "SELECT 1 AS ID,'" & dtAdr.Rows(0)("TELEFON_PRIVAT").ToString.Replace("'", "''") & "' AS NUMMER,'" & Replace(CStr(ColString("992")), "'", "''") & "' AS LANG"
            If uchNumber.Value = "" Then uchNumber.Value = dtAdr.Rows(0)("TELEFON_PRIVAT").ToString
        End If
        If dtAdr.Rows(0)("TELEFON_GESCH").ToString <> "" Then
            SELECT_String = SELECT_String & IIf(SELECT_String = "", "", " UNION ALL ") & "SELECT 1 AS ID,'" & dtAdr.Rows(0)("TELEFON_GESCH").ToString.Replace("'", "''") & "' AS NUMMER,'" & Replace(CStr(ColString("993")), "'", "''") & "' AS LANG"
            If uchNumber.Value = "" Then uchNumber.Value = dtAdr.Rows(0)("TELEFON_GESCH").ToString
        End If
        If dtAdr.Rows(0)("MOBIL").ToString <> "" Then
            SELECT_String = SELECT_String & IIf(SELECT_String = "", "", " UNION ALL ") & "SELECT 2 AS ID,'" & dtAdr.Rows(0)("MOBIL").ToString.Replace("'", "''") & "' AS NUMMER,'" & Replace(CStr(ColString("99")), "'", "''") & "' AS LANG"
            If uchNumber.Value = "" Then uchNumber.Value = dtAdr.Rows(0)("MOBIL").ToString
        End If
        If dtAdr.Rows(0)("MOBIL_PRIVAT").ToString <> "" Then
            SELECT_String = SELECT_String & IIf(SELECT_String = "", "", " UNION ALL ") & "SELECT 2 AS ID,'" & dtAdr.Rows(0)("MOBIL_PRIVAT").ToString.Replace("'", "''") & "' AS NUMMER,'" & Replace(CStr(ColString("994")), "'", "''") & "' AS LANG"
            If uchNumber.Value = "" Then uchNumber.Value = dtAdr.Rows(0)("MOBIL_PRIVAT").ToString
        End If
        If dtAdr.Rows(0)("MOBIL_GESCH").ToString <> "" Then
            SELECT_String = SELECT_String & IIf(SELECT_String = "", "", " UNION ALL ") & "SELECT 2 AS ID,'" & dtAdr.Rows(0)("MOBIL_GESCH").ToString.Replace("'", "''") & "' AS NUMMER,'" & Replace(CStr(ColString("995")), "'", "''") & "' AS LANG"
            If uchNumber.Value = "" Then uchNumber.Value = dtAdr.Rows(0)("MOBIL_GESCH").ToString
        End If
        dtAdr = Nothing

        ' If every column is empty, this query returns zero rows but keeps the same three columns
        ' for the chooser.
        If SELECT_String = "" Then SELECT_String = "SELECT 0 AS ID,'' AS NUMMER,'' AS LANG WHERE 1=2"

        LanviVo.C_Comm.uchSQL(uchNumber, SELECT_String)

        Dim t As New System.Threading.Thread(AddressOf ThreadTapiStatusChanged)

        Show()

    End Sub
    Private Sub ThreadTapiStatusChanged()
    End Sub
    Private Sub bbiClose_Click(sender As Object, e As EventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    ''' <summary>
    ''' A disabled close button means a call state that forbids leaving, so the close is cancelled.
    ''' Otherwise the window position is saved.
    ''' </summary>
    Private Sub F_Dial_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiClose.Enabled = False Then
            e.Cancel = True
            Exit Sub
        End If
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub
    ''' <summary>
    ''' End-call always takes the opposite state of the other buttons. TapiStatusChanged overrides
    ''' end-call and close after calling this.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Value, gcDial)
        bbiDialingOptions.Enabled = Value
        bbiDialingProperties.Enabled = Value
        bbiStartCall.Enabled = Value
        bbiEndCall.Enabled = Not Value
        bbiClose.Enabled = Value
    End Sub

    Private Sub bbiEndCall_Click(sender As Object, e As EventArgs) Handles bbiEndCall.ItemClick

    End Sub

    Private Sub bbiStartCall_Click(sender As Object, e As EventArgs) Handles bbiStartCall.ItemClick
        ' Builds the dialable digits. The user's prefix from USERS is prepended, "+" becomes "00",
        ' and every non-numeric character is dropped. Example: prefix "0" and "+49 (30) 123" give
        ' "0+49 (30) 123", then "00049 (30) 123", then "0004930123".
        If LanviVo.C_Layout.RequiredCheckDX("", gcDial) Then
            Dim sPhoneNumber As String = ""
            sPhoneNumber = DorlaVex.C_Data.Table("SELECT TAPI_AMTSVORWAHL FROM USERS WHERE ID = " & LanviVo.C_SharedData.ID_User).Rows(0).Item(0).ToString & uchNumber.Value
            sPhoneNumber = sPhoneNumber.Replace("+", "00")
            Dim PhoneNumber() As Char = sPhoneNumber.ToArray
            sPhoneNumber = ""
            For ii As Integer = 0 To PhoneNumber.GetUpperBound(0)
                If Char.IsNumber(PhoneNumber(ii)) Then sPhoneNumber = sPhoneNumber & PhoneNumber(ii)
            Next
        End If
    End Sub

    ''' <summary>
    ''' May be called from a non-UI thread. In that case it re-invokes itself synchronously on the
    ''' form's thread through the SetStatusCallback delegate.
    ''' </summary>
    Private Sub TapiStatusChanged(ByVal status As Object)
        If lcStatus.InvokeRequired Then
            Dim d As SetStatusCallback = New SetStatusCallback(AddressOf TapiStatusChanged)
            Me.Invoke(d, New Object() {[status]})
        Else
            ' Status values not listed leave the text and the buttons unchanged.
            Select Case status
                Case 0 ' TAPI_IDLE
                    lcStatus.Text = ColString("1232")
                    EnableButtons(True)
                ' Dialing and ringing share one text. Both disable end-call but keep close usable,
                ' overriding what EnableButtons(False) set.
                Case 1 ' TAPI_DIALING
                    lcStatus.Text = ColString("1233")
                    EnableButtons(False)
                    bbiEndCall.Enabled = False
                    bbiClose.Enabled = True
                Case 2 ' TAPI_RINGING
                    lcStatus.Text = ColString("1233")
                    EnableButtons(False)
                    bbiEndCall.Enabled = False
                    bbiClose.Enabled = True
                ' Only the connected state enables end-call.
                Case 3 ' TAPI_CONNECTED
                    lcStatus.Text = ColString("1234")
                    EnableButtons(False)
                    bbiEndCall.Enabled = True
                    bbiClose.Enabled = True
                Case 99 ' TAPI_DISCONNECTED
                    lcStatus.Text = ColString("1235")
                    EnableButtons(True)
            End Select
        End If
    End Sub
End Class
