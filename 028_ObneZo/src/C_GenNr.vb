''' <summary>
''' Generates document numbers for one module from a format stored in EINST_NR, writes them into one
''' of two editor controls and checks entered numbers for uniqueness. The constructor reads whether
''' a format exists and whether manual entry is allowed. gen stores the control and calls
''' genNumberInternal, which fills in date, branch and counter fields, raises the counter until the
''' module's table does not contain the number, and prepares the counter statement for EINST_NR_NUM
''' in _LastSQL. That statement runs only inside Check, and Check reads the control stored by gen,
''' so gen must be called first. GenerateNextNumber separately increments an alphanumeric string.
''' </summary>
Public Class C_GenNr
    ''' <summary>
    ''' Number text built by the last genNumberInternal call. Check compares it with the control
    ''' value to decide whether the pending counter statement belongs to that value.
    ''' </summary>
    Private _LastNr As String
    Private _intLastNumber As Integer = 1

    ''' <summary>
    ''' INSERT or UPDATE for EINST_NR_NUM, prepared by genNumberInternal and executed only in Check.
    ''' A generated number that is never checked does not advance the stored counter.
    ''' </summary>
    Private _LastSQL As String

    Private ReadOnly _isFormatDefined As Boolean
    Private ReadOnly _isManuall As Boolean = False
    Private ReadOnly _Modul As String

    Private _ucText As ObraBex.ucText
    Private _midetorTextEdit As ObraBex.MidetorTextEdit

    ''' <summary>
    ''' Set only for module AUFTRAG, from option AUFTRAG_NR_ORG. When it is set, ExistValue limits
    ''' the uniqueness check to the selection for the given IdAcl.
    ''' </summary>
    Private ReadOnly isAuftragNrOrg As Boolean

    ''' <summary>
    ''' Generation and checking work when a format is defined or manual entry is allowed. Otherwise
    ''' genNumberInternal does nothing and Check returns False.
    ''' </summary>
    Public ReadOnly Property isPossibleGen() As Boolean
        Get
            Return _isFormatDefined Or _isManuall
        End Get
    End Property

    ''' <summary>
    ''' Returns the integer counter of the last generated number, not the number text held in
    ''' _LastNr.
    ''' </summary>
    Public ReadOnly Property LastNr() As Integer
        Get
            Return _intLastNumber
        End Get
    End Property

    Public ReadOnly Property AllowManualEdit() As Boolean
        Get
            Return _isManuall
        End Get
    End Property

    Public Sub New(ByVal Modul As String)
        _Modul = Modul

        _LastNr = ""
        _intLastNumber = 0
        _LastSQL = "'"

        Dim mDT As DataTable
        mDT = DorlaVex.C_Data.Table("SELECT FORMATNR, ISNULL(MANUELL,0) MANUELL FROM EINST_NR WHERE STANDART = 1 AND MODUL = '" & Replace(Modul, "'", "''") & "'")

        If mDT.Rows.Count > 0 Then
            _isManuall = mDT.Rows(0).Item("MANUELL")
        End If

        ' A format counts as defined only when exactly one default row exists. Two default rows
        ' disable format-based generation even if both rows have a format.
        _isFormatDefined = (mDT.Rows.Count = 1 AndAlso mDT.Rows(0).Item("FORMATNR").ToString() <> "")

        mDT = Nothing

        If Modul = "AUFTRAG" Then isAuftragNrOrg = (LanviVo.C_Optionen.GetNumber("AUFTRAG_NR_ORG") = 1)
    End Sub

    ''' <summary>
    ''' Only the reference to the control is kept. Later Check calls read, lock and write this
    ''' control.
    ''' </summary>
    Public Sub gen(ByRef pMidetorTextEditByRef As ObraBex.MidetorTextEdit, ByVal IdAcl As Integer)
        _midetorTextEdit = pMidetorTextEditByRef
        genNumberInternal(IdAcl)
    End Sub

    Public Sub gen(ByRef pUctMidetorControlByRef As ObraBex.ucText, ByVal IdAcl As Integer)
        _ucText = pUctMidetorControlByRef
        genNumberInternal(IdAcl)
    End Sub

    ''' <summary>
    ''' If both controls were ever set, the MidetorTextEdit is used.
    ''' </summary>
    Private Function IsMidetorTextEdit() As Boolean
        If _midetorTextEdit IsNot Nothing Then Return True Else Return False
    End Function

    Private Sub control_SetValue(ByVal _value As String)
        If IsMidetorTextEdit() = True Then
            _midetorTextEdit.Value = _value
        Else
            _ucText.Value = _value
        End If
    End Sub

    Private Function control_GetValue() As String
        If IsMidetorTextEdit() = True Then
            Return _midetorTextEdit.Value
        Else
            Return _ucText.Value
        End If
    End Function

    Private Function control_GetMaxLength() As Integer
        If IsMidetorTextEdit() = True Then
            Return _midetorTextEdit.ValueMaxLenght
        Else
            Return _ucText.ValueMaxLenght
        End If
    End Function

    Private Function control_GetCaption() As String
        If IsMidetorTextEdit() = True Then
            Return _midetorTextEdit.ValueCaption
        Else
            Return _ucText.ValueCaption
        End If
    End Function

    Private Sub control_SetLock(ByVal _value As Boolean)
        If IsMidetorTextEdit() = True Then
            _midetorTextEdit.ValueLock = _value
        Else
            _ucText.ValueLock = _value
        End If
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object; callers compare the result with True
    ''' and False.
    ''' </summary>
    Private Function control_IsLock()
        If IsMidetorTextEdit() = True Then
            Return _midetorTextEdit.ValueLock
        Else
            Return _ucText.ValueLock
        End If
    End Function

    Private Sub genNumberInternal(ByVal IdAcl As Integer)
        If isPossibleGen() = False Then Exit Sub

        _LastSQL = ""

        Dim myDT As DataTable
        Dim mDTN As DataTable
        Dim mIdEinstNR As Integer
        Dim mFormatNr As String
        Dim mVermBez As String
        Dim pos_YYYY, pos_YY As Integer
        Dim pos_yyyy_s, pos_yy_s As Integer
        Dim pos_MM, pos_mm_s As Integer
        Dim pos_DD, pos_dd_s As Integer
        Dim pos_ACL As Integer
        Dim pos_NUM As Integer
        Dim pos_X_begin, pos_X_end As Integer
        Dim ix As Integer
        Dim SQL As String
        Dim _LastNummer As Integer
        Dim _idEinstNrNum As Integer

        ' The branch name comes from the ACL row of the shared ID_ACL, not from the IdAcl
        ' argument. The LEFT JOIN keeps the format row when that ACL row is missing, and the name
        ' is then empty.
        myDT = DorlaVex.C_Data.Table("SELECT ACL.VERM_BEZEICH,EINST_NR.FORMATNR,EINST_NR.ID AS ID_EINST_NR,EINST_NR.MANUELL FROM EINST_NR LEFT JOIN ACL ON ACL.ID = " & LanviVo.C_SharedData.ID_ACL & " WHERE EINST_NR.STANDART = 1 AND EINST_NR.MODUL = '" & Replace(_Modul, "'", "''") & "'")

        mFormatNr = myDT.Rows(0).Item("FORMATNR").ToString()
        mVermBez = myDT.Rows(0).Item("VERM_BEZEICH").ToString()

        ' Prefixing "0" turns an empty ID into 0 when the string is converted to Integer.
        mIdEinstNR = "0" & myDT.Rows(0).Item("ID_EINST_NR").ToString()
        ' The control is locked unless MANUELL is true, so a NULL MANUELL also prevents editing.
        control_SetLock(IsDBNull(myDT.Rows(0).Item("MANUELL")) OrElse Not myDT.Rows(0).Item("MANUELL"))

        myDT = Nothing

        pos_YYYY = InStr(mFormatNr, "YYYY")
        ' YY is searched only when YYYY is absent, because YY would otherwise match inside YYYY.
        ' The lowercase pair works the same way.
        pos_YY = IIf(pos_YYYY = 0, InStr(mFormatNr, "YY"), 0)

        pos_yyyy_s = InStr(mFormatNr, "yyyy")
        pos_yy_s = IIf(pos_yyyy_s = 0, InStr(mFormatNr, "yy"), 0)

        pos_MM = InStr(mFormatNr, "MM")
        pos_mm_s = InStr(mFormatNr, "mm")

        pos_DD = InStr(mFormatNr, "DD")
        pos_dd_s = InStr(mFormatNr, "dd")
        ' All positions were taken before any replacement. They stay valid because each token is
        ' replaced by text of the same length: four year digits, or two digits for YY, MM and DD.
        ' Uppercase tokens are later stored in B_ columns, lowercase ones in S_ columns.
        If pos_YYYY <> 0 Then mFormatNr = Left(mFormatNr, pos_YYYY - 1) & CStr(System.DateTime.Today.Year) & Mid(mFormatNr, pos_YYYY + 4)
        If pos_YY <> 0 Then mFormatNr = Left(mFormatNr, pos_YY - 1) & Right(CStr(System.DateTime.Today.Year), 2) & Mid(mFormatNr, pos_YY + 2)
        If pos_yyyy_s <> 0 Then mFormatNr = Left(mFormatNr, pos_yyyy_s - 1) & System.DateTime.Today.Year & Mid(mFormatNr, pos_yyyy_s + 4)
        If pos_yy_s <> 0 Then mFormatNr = Left(mFormatNr, pos_yy_s - 1) & Right(CStr(System.DateTime.Today.Year), 2) & Mid(mFormatNr, pos_yy_s + 2)
        ' Month and day are zero-padded, so month 3 gives "03".
        If pos_MM <> 0 Then mFormatNr = Left(mFormatNr, pos_MM - 1) & Right("00" & CStr(System.DateTime.Today.Month), 2) & Mid(mFormatNr, pos_MM + 2)
        If pos_mm_s <> 0 Then mFormatNr = Left(mFormatNr, pos_mm_s - 1) & Right("00" & CStr(System.DateTime.Today.Month), 2) & Mid(mFormatNr, pos_mm_s + 2)
        If pos_DD <> 0 Then mFormatNr = Left(mFormatNr, pos_DD - 1) & Right("00" & CStr(System.DateTime.Today.Day), 2) & Mid(mFormatNr, pos_DD + 2)
        If pos_dd_s <> 0 Then mFormatNr = Left(mFormatNr, pos_dd_s - 1) & Right("00" & CStr(System.DateTime.Today.Day), 2) & Mid(mFormatNr, pos_dd_s + 2)

        ' A lowercase x also marks the counter field. The run of X is found before ACL is
        ' filled in, so letters of the branch name never count as the counter field.
        mFormatNr = mFormatNr.Replace("x", "X")
        pos_X_begin = InStr(mFormatNr, "X")
        ' -1 marks a format without an X run.
        pos_X_end = -1
        If pos_X_begin <> 0 Then
            For ix = pos_X_begin To Len(mFormatNr)
                If Mid(mFormatNr, ix, 1) <> "X" Then Exit For
                pos_X_end = ix
            Next
        End If

        ' ACL and NUM are located after the date parts are filled in, because the branch name
        ' can change the length. For example, "ACL-NUM" with branch "HQ1" gives "HQ1-NUM".
        ' A run of X after ACL moves by the length difference.
        pos_ACL = InStr(mFormatNr, "ACL")
        ' Only the first ACL is replaced. With format "ACL-XXX" and branch "HQ12", the X run
        ' starts at 5 and is moved by 4 - 3 to 6.
        If pos_ACL <> 0 Then mFormatNr = Left(mFormatNr, pos_ACL - 1) & mVermBez & Mid(mFormatNr, pos_ACL + 3)
        If pos_ACL <> 0 AndAlso pos_ACL < pos_X_begin Then
            pos_X_begin = pos_X_begin + Len(mVermBez) - 3
            pos_X_end = pos_X_end + Len(mVermBez) - 3
        End If

        ' NUM is searched after ACL is filled in, and it is used only when there is no X run.
        pos_NUM = InStr(mFormatNr, "NUM")

        ' When manual editing is allowed and the format is empty, the control keeps what the user
        ' typed and _LastSQL stays empty.
        If control_IsLock() = False And mFormatNr = "" Then
            Exit Sub
        End If

        ' Counters are kept per combination of the date tokens present and the branch, each token
        ' adding a filter with today's value. A format with YYYY and MM therefore starts a new
        ' counter each month.
        SQL = "SELECT ID,LAST_NUMMER FROM EINST_NR_NUM WHERE ID_EINST_NR = " & mIdEinstNR & IIf(pos_YYYY = 0, "", " AND B_YYYY = " & System.DateTime.Today.Year) & IIf(pos_yyyy_s = 0, "", " AND S_YYYY = " & System.DateTime.Today.Year) & IIf(pos_yy_s = 0, "", " AND S_YY = " & Right(CStr(System.DateTime.Today.Year), 2)) & IIf(pos_YY = 0, "", " AND B_YY = " & Right(CStr(System.DateTime.Today.Year), 2)) & IIf(pos_MM = 0, "", " AND B_MM = " & System.DateTime.Today.Month) & IIf(pos_mm_s = 0, "", " AND S_MM = " & System.DateTime.Today.Month) & IIf(pos_dd_s = 0, "", " AND S_DD = " & System.DateTime.Today.Day) & IIf(pos_DD = 0, "", " AND B_DD = " & System.DateTime.Today.Day) & IIf(pos_ACL = 0, "", " AND ACL = '" & Replace(mVermBez, "'", "''") & "'")

        _LastNummer = 0
        _idEinstNrNum = 0

        mDTN = DorlaVex.C_Data.Table(SQL)

        ' A row with NULL LAST_NUMMER is treated like no row, so _idEinstNrNum stays 0 and an
        ' INSERT is prepared.
        If mDTN.Rows.Count > 0 AndAlso Not IsDBNull(mDTN.Rows(0).Item("LAST_NUMMER")) Then
            _idEinstNrNum = mDTN.Rows(0).Item("ID")
            _LastNummer = mDTN.Rows(0).Item("LAST_NUMMER")
        End If

        mDTN = Nothing

        _LastNr = ""

        ' The counter is raised until the number is not found in the module's table, so numbers
        ' that already exist are skipped. The final counter is the value that gets stored.
        Do
            _LastNummer = _LastNummer + 1
            If pos_X_end <> -1 Then
                ' The counter is left-padded to the X width and cut to its last digits. With XXXX,
                ' counter 7 gives "0007" and counter 12345 gives "2345".
                _LastNr = Left(mFormatNr, pos_X_begin - 1) & Right(StrDup(pos_X_end - pos_X_begin + 1, "0") & _LastNummer, pos_X_end - pos_X_begin + 1) & Mid(mFormatNr, pos_X_end + 1)
            ElseIf pos_NUM <> 0 Then
                ' NUM is replaced by the counter without padding, so counter 7 gives "7".
                _LastNr = Left(mFormatNr, pos_NUM - 1) & _LastNummer & Mid(mFormatNr, pos_NUM + 3)
            End If
        Loop While ExistValue(_LastNr, IdAcl)

        ' Each date column is filled only when its token is in the format, matching the SELECT
        ' filter above, so the new row is found on the next call.
        If _idEinstNrNum = 0 Then
            _LastSQL = "INSERT INTO EINST_NR_NUM (ID_EINST_NR,LAST_NUMMER,S_YYYY,B_YYYY,S_YY,B_YY,S_MM,B_MM,S_DD,B_DD,ACL) VALUES (" & mIdEinstNR & "," & _LastNummer & "," & IIf(pos_yyyy_s = 0, "NULL", System.DateTime.Today.Year) & "," & IIf(pos_YYYY = 0, "NULL", System.DateTime.Today.Year) & "," & IIf(pos_yy_s = 0, "NULL", Right(CStr(System.DateTime.Today.Year), 2)) & "," & IIf(pos_YY = 0, "NULL", Right(CStr(System.DateTime.Today.Year), 2)) & "," & IIf(pos_mm_s = 0, "NULL", (System.DateTime.Today.Month).ToString()) & "," & IIf(pos_MM = 0, "NULL", (System.DateTime.Today.Month).ToString()) & "," & IIf(pos_dd_s = 0, "NULL", (System.DateTime.Today.Day).ToString()) & "," & IIf(pos_DD = 0, "NULL", (System.DateTime.Today.Day).ToString()) & "," & IIf(pos_ACL = 0, "NULL", "'" & Replace(mVermBez, "'", "''") & "'") & ")"
        Else
            _LastSQL = "UPDATE EINST_NR_NUM SET LAST_NUMMER = " & _LastNummer & " WHERE ID = " & _idEinstNrNum
        End If

        _intLastNumber = _LastNummer
        control_SetValue(_LastNr)
    End Sub

    ''' <summary>
    ''' Checks with uniqueness enforced, messages shown and IdAcl 0. For AUFTRAG, IdAcl 0 means the
    ''' check covers all of AUFTRAG_KOPF.
    ''' </summary>
    Public Function Check() As Boolean
        Return Check(True, True, 0)
    End Function

    ''' <summary>
    ''' Returns True when the control value may be used. Empty values and values longer than the
    ''' control's maximum return False, with a message when showMsg is set.
    ''' </summary>
    Public Function Check(ByVal checkForUnq As Boolean, ByVal showMsg As Boolean, ByVal IdAcl As Integer) As Boolean
        Dim mTempMsg As String
        Dim mRet As Boolean

        mRet = False

        If isPossibleGen() = False Then
            Return mRet
        End If

        If control_GetValue() = "" Then
            If showMsg = True Then LanviVo.C_MssgBox.Meldung("FE-GL-49{" & control_GetCaption() & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")

        ElseIf (Len(control_GetValue()) > control_GetMaxLength()) Then
            If showMsg = True Then LanviVo.C_MssgBox.ucMssgBox("Lenght of " & control_GetCaption() & " is max." & control_GetMaxLength() & ".", LanviVo.ucMssgBoxTyp.Critical, "", "")

        ElseIf ExistValue(control_GetValue(), IdAcl) = True Then
            ' A locked control holds a generated number, so a duplicate is replaced by a fresh
            ' number. The message shows the old value and the new one.
            If control_IsLock() = True Then
                mTempMsg = MidetorLocCore.C_Loc.MeldungText("FE-GL-02") & vbCrLf & control_GetValue() & " ==> "
                genNumberInternal(IdAcl)

                ' The counter for the replacement number is stored at once, because this path
                ' never reaches the final Else branch.
                DorlaVex.C_Data.ExecuteSQL(_LastSQL)

                mTempMsg = mTempMsg & control_GetValue()
                If showMsg = True Then LanviVo.C_MssgBox.ucMssgBox(mTempMsg, LanviVo.ucMssgBoxTyp.Information, "", "")
                mRet = True
            Else
                If checkForUnq = True Then
                    If showMsg = True Then LanviVo.C_MssgBox.Meldung("FE-GL-02", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Else
                    ' When duplicates are allowed, the Yes/No question is asked only with showMsg
                    ' False. With showMsg True the result is False and no message appears.
                    If showMsg = True Then
                        mRet = False
                    Else
                        If LanviVo.C_MssgBox.Meldung("SI-G1-07", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                            mRet = True
                        Else
                            mRet = False
                        End If
                    End If
                End If
            End If
        Else
            ' The counter is stored only while the value is still the generated one. An edited
            ' value leaves EINST_NR_NUM unchanged.
            If _LastNr = control_GetValue() Then DorlaVex.C_Data.ExecuteSQL(_LastSQL)
            mRet = True
        End If

        Return mRet
    End Function

    ''' <summary>
    ''' Looks up the value in the number column of the module's own table. Returns True when any row
    ''' matches.
    ''' </summary>
    Private Function ExistValue(ByVal pValue As String, ByVal IdAcl As Integer) As Boolean
        Dim myFrom As String = ""
        Dim myWhere As String = ""
        Dim SQL As String = ""

        Select Case _Modul
            Case "AUFTRAG"
                ' The organisation selection is used only when the option is on and a nonzero
                ' IdAcl is given. Otherwise all of AUFTRAG_KOPF is searched.
                If isAuftragNrOrg = True AndAlso IdAcl <> 0 Then
                    MidetorNGgen.C_Selection.MainFromWhere("AUFTRAGE", myFrom, myWhere, IdAcl)
                Else
                    myFrom = "AUFTRAG_KOPF"
                    myWhere = ""
                End If

                SQL = "SELECT AUFTRAG_KOPF.ID FROM " & myFrom &
                              " WHERE AUFTRAG_KOPF.NUMMER = '" & Replace(pValue, "'", "''") & "'" &
                              IIf(myWhere = "", "", " AND " & myWhere)

            Case "BELEG"
                ' BELEG always uses the shared ID_ACL for the selection and ignores the IdAcl
                ' argument.
                MidetorNGgen.C_Selection.MainFromWhere("BELEGE", myFrom, myWhere, LanviVo.C_SharedData.ID_ACL)

                SQL = "SELECT BELEGE_KOPF.ID FROM " & myFrom &
                              " WHERE BELEGE_KOPF.NUMMER = '" & Replace(pValue, "'", "''") & "'" &
                              IIf(myWhere = "", "", " AND " & myWhere)

            Case "BM"
                SQL = "SELECT ID FROM BM_KOPF WHERE NAME = '" & Replace(pValue, "'", "''") & "'"

            Case "LOGBER"
                SQL = "SELECT ID FROM BEREITSMELDUNG WHERE NUMMER = '" & Replace(pValue, "'", "''") & "'"

            Case "TRANSPORT"
                SQL = "SELECT ID FROM TRANSPORTAUFTRAG WHERE  NUMMER = '" & Replace(pValue, "'", "''") & "'"

            Case "ANLIEFERBESTAETIGUNG"
                SQL = "SELECT ID FROM ANLIEFERBESTAETIGUNG WHERE NUMMER = '" & Replace(pValue, "'", "''") & "'"

            Case "LIEFERSCHEIN"
                SQL = "SELECT ID FROM LIEFERSCHEIN WHERE NUMMER = '" & Replace(pValue, "'", "''") & "'"

        End Select
        Return (DorlaVex.C_Data.Table(SQL).Rows.Count <> 0)
    End Function

    ''' <summary>
    ''' Increments an alphanumeric string from the right with carry: digits, lowercase and uppercase
    ''' letters each wrap within their own range. "A9" gives "B0", "Az9" gives "Ba0", "99" gives
    ''' "100", and an empty string gives "1".
    ''' </summary>
    Public Function GenerateNextNumber(ByVal strLastNr As String) As String
        Dim i As Integer = 0
        Dim iTemp As Integer = 0
        Dim bTempNr As Boolean = False
        If strLastNr = "" Then
            strLastNr = "0"
        End If

        While i <= Len(strLastNr) - 1
            iTemp = Asc(Mid(strLastNr, Len(strLastNr) - i, 1))
            Select Case iTemp
                ' Codes 48-56 are 0-8, 97-121 are a-y, and 65-89 are A-Y. These are raised by one
                ' and end the carry, and the character is written after the loop.
                Case 48 To 56
                    iTemp = iTemp + 1
                    bTempNr = True
                    Exit While
                Case 97 To 121
                    iTemp = iTemp + 1
                    bTempNr = True
                    Exit While
                Case 65 To 89
                    iTemp = iTemp + 1
                    bTempNr = True
                    Exit While
                ' 9, z and Z wrap to 0, a and A, and the carry moves one place left. Any other
                ' character is written back unchanged and the carry passes over it, so "9-9" gives
                ' "10-0".
                Case 57
                    iTemp = 48
                Case 122
                    iTemp = 97
                Case 90
                    iTemp = 65
            End Select
            Mid(strLastNr, Len(strLastNr) - i) = Chr(iTemp)
            i += 1
        End While

        ' If every character wrapped, a leading "1" is added even when the wrapped characters were
        ' letters, so "zz" gives "1aa".
        If bTempNr = False Then
            strLastNr = "1" & strLastNr
        Else
            ' After Exit While, i still points at the raised character, so Len - i is its
            ' position.
            Mid(strLastNr, (Len(strLastNr) - i)) = Chr(iTemp)
        End If

        Return strLastNr

    End Function
End Class
