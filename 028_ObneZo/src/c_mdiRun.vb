' Opens the program's record and tool windows as children of the MDI workspace and registers each
' one with c_mdi, so that a second request for the same key does not create a second form here.
' Most RunF_ methods follow one path: check that the record exists, ask MaxOpenForm whether the
' limits allow another window, and ask c_mdi.MDIFormOpen whether the key is already open. If it is
' not, they work out read-only from C_Rights and C_Lock, create the form under MdiParentForm, call
' its Run or RunMDI, and pass its handle to c_mdi.MDIAdd. The matching _isOpen methods look the
' same key up with MDIFormGet, show a message naming the record and raise that window. Keys are
' plain strings, the type name plus ID or path, and must be built identically for MaxOpenForm,
' MDIFormOpen, MDIAdd and MDIFormGet.
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports CyvaTra
Imports System.IO
Imports System.Xml.Linq
Imports Microsoft.Data.SqlClient

''' <summary>
''' Every member is Shared, so all callers share the one colString collection and the single c_mdi
''' register. No state belongs to an instance.
''' </summary>
Public Class c_mdiRun
    ''' <summary>
    ''' Filled once, when the class is first used, and indexed by the string keys "205" and "311".
    ''' Every wait dialog in this class passes entry "311" and then entry "205". The two BRIRIVO
    ''' methods that need a third text load their own collection instead of widening this one.
    ''' </summary>
    Private Shared ReadOnly colString As Collection = C_Loc.LoadColString(0, "205,311", "")

    ''' <summary>
    ''' Decides whether one more window of a type may open. It returns True at once when a register
    ''' key equals KeyOfForm plus ID, so reopening an already registered record is never blocked by
    ''' the limits. Otherwise it counts keys that begin with KeyOfForm and refuses, with a message,
    ''' when the register holds 10 entries or this type holds 5. ID is a String, so integer IDs from
    ''' callers are converted: 17 becomes "17" and 0 becomes "0".
    ''' </summary>
    Private Shared Function MaxOpenForm(KeyOfForm As String, ID As String) As Boolean
        Dim i As Integer
        Dim bolResult As Boolean = True
        Dim iAnzahl As Integer = 0
        For i = 0 To C_mdi.alMDI.Count - 1
            ' Element 1 of each register entry is compared as the key string. This is why every
            ' caller must pass MaxOpenForm the same type name and ID that it later hands to
            ' MDIAdd.
            If C_mdi.alMDI.Item(i)(1) = KeyOfForm + ID Then Return bolResult
            ' This is a prefix test over the first KeyOfForm.Length characters. "F_HAB" therefore
            ' also counts "F_HAB_Rech_Data12", "F_CIM" counts both CIM reconciliation windows, and
            ' "F_BRIRIVO_TA" counts "F_BRIRIVO_TA_PlanWerk". Renaming a key changes which limit it
            ' falls under.
            If Mid(C_mdi.alMDI.Item(i)(1), 1, KeyOfForm.Length) = KeyOfForm Then
                iAnzahl = iAnzahl + 1
            End If
        Next

        ' The overall limit is tested first, so with 10 entries its message is shown even when the
        ' type count is also at 5. For example, with F_Rech1 to F_Rech4 among 6 entries, a request
        ' for F_Rech9 finds no exact match, iAnzahl is 4 and the total is 6, so it returns True. A
        ' fifth F_Rech entry would raise iAnzahl to 5 and return False.
        If C_mdi.alMDI.Count >= 10 Then
            C_MssgBox.Meldung("FE-G1-28{10}", ucMssgBoxTyp.ThrowError, "", "")
            bolResult = False
        ElseIf iAnzahl >= 5 Then
            C_MssgBox.Meldung("FE-G1-29{5}", ucMssgBoxTyp.ThrowError, "", "")
            bolResult = False
        End If

        Return bolResult
    End Function

    ''' <summary>
    ''' Opens the ribbon main window once, under key "F_Main_Ribb" with ID 0. With MainForm Nothing
    ''' the form becomes the application's message loop and is not registered. With a MainForm it is
    ''' shown modelessly, registered and returned.
    ''' </summary>
    Public Shared Function RunF_Main_Ribb(ByRef MainForm As Object) As F_Main_Ribb
        Dim cn As String = ""
        Dim NewMDI As Object = Nothing
        Dim frmF_Main_Ribb As F_Main_Ribb = Nothing

        cn = "F_Main_Ribb"
        If c_mdi.MDIFormOpen(cn, 0, frmF_Main_Ribb) = False Then

            ' The workspace is shown before the ribbon form is created, so that MdiParentForm can
            ' find it by name. When the ini value is anything but "1", no workspace is shown,
            ' MdiParentForm returns Nothing and the ribbon window opens without an MDI parent.
            If C_XML.IniXmlConfigKey("MdiArbeitsbereich", "1", C_SharedData.IniFilePath) = "1" Then F_MdiArbeitsbereich.Show()

            If MainForm Is Nothing Then
                ' Application.Run does not return until this form closes, so nothing after it runs
                ' while the program is in use. The method then returns whatever frmF_Main_Ribb
                ' holds, which is Nothing unless MDIFormOpen placed something in it.
                Application.Run(New F_Main_Ribb() With {
                    .MdiParent = MdiParentForm()
                })
            Else
                frmF_Main_Ribb = New F_Main_Ribb() With {
                                    .MdiParent = MdiParentForm()
                }
                frmF_Main_Ribb.Show()
                cn = "F_Main_Ribb"
                ' The register stores the window handle, not the form object. Reading Handle also
                ' creates the native window if it does not exist yet, so the value is always valid
                ' at this point.
                NewMDI = frmF_Main_Ribb.Handle
                c_mdi.MDIAdd(NewMDI, cn, 0, "")
            End If
        End If
        Return frmF_Main_Ribb
    End Function

    ''' <summary>
    ''' Opens the IZ window for one address type under key "F_IZ" plus AdrTyp with ID 0, so each
    ''' type gets its own window. The limit check passes only "F_IZ" and an empty ID. Its early True
    ''' therefore fires only for an entry keyed exactly "F_IZ", while every "F_IZ…" entry counts
    ''' toward the limit of 5.
    ''' </summary>
    Public Shared Sub RunF_IZ(AdrTyp As String)
        Dim frmF_IZ_Ribb As F_IZ_Ribb
        Dim cn As String = ""
        Dim NewMDI As Object = Nothing

        cn = "F_IZ" + AdrTyp
        If MaxOpenForm("F_IZ", "") = False Then Exit Sub
        If c_mdi.MDIFormOpen(cn, 0, Nothing) = False Then
            frmF_IZ_Ribb = New F_IZ_Ribb() With {
                .MdiParent = MdiParentForm()
            }
            ' RunMDI runs before registration, so the form is fully initialised when its handle
            ' enters the register. The empty fourth argument to MDIAdd means no parent form name
            ' is recorded.
            frmF_IZ_Ribb.RunMDI(AdrTyp, 0, True, "")
            NewMDI = frmF_IZ_Ribb.Handle
            c_mdi.MDIAdd(NewMDI, cn, 0, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the single journal window under key "F_RechJournal" with ID 0. The read-only flag
    ''' comes straight from the caller, with no rights or lock check.
    ''' </summary>
    Public Shared Sub RunF_RJ(bolReadOnly As Boolean)
        Dim objF_RechJournal As F_RechJournal
        Dim NewMDI As Object = Nothing

        If MaxOpenForm("F_RechJournal", "") = False Then Exit Sub
        If c_mdi.MDIFormOpen("F_RechJournal", 0, Nothing) = False Then
            objF_RechJournal = New F_RechJournal() With {
                .MdiParent = MdiParentForm()
            }
            objF_RechJournal.RunMDI(bolReadOnly)
            Dim strName As String = "F_RechJournal"
            NewMDI = objF_RechJournal.Handle
            c_mdi.MDIAdd(NewMDI, strName, 0, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens one document window per logged-in user, because both the limit check and the register
    ''' key append c_SharedData.ID_User; user 12 gives "F_DokumenteOffice12". Read-only comes only
    ''' from the rights node DOK_OFFICE. When the window is already open, the variable passed to
    ''' MDIFormOpen is what is returned. When the limit refuses, the result is Nothing.
    ''' </summary>
    Public Shared Function RunF_DokumenteOffice(ByRef MainForm As Object) As F_DokumenteOffice
        Dim bolReadOnly As Boolean
        Dim frmObject As F_DokumenteOffice
        Dim NewMDI As Object = Nothing
        Dim cnMDIDokumenteOffice As String = "F_DokumenteOffice"

        bolReadOnly = C_Rights.IsNodeReadOnly("DOK_OFFICE")
        ' NewMDI is still Nothing here, so this sets the result to Nothing for the early return
        ' below.
        frmObject = NewMDI
        If MaxOpenForm(cnMDIDokumenteOffice, c_SharedData.ID_User) = False Then Return frmObject

        ' The key is rebuilt after the limit check. The limit check received the bare type name
        ' and ID_User as separate arguments, which join to the same string.
        cnMDIDokumenteOffice = "F_DokumenteOffice" & c_SharedData.ID_User
        If c_mdi.MDIFormOpen(cnMDIDokumenteOffice, c_SharedData.ID_User, NewMDI) = True Then
            frmObject = NewMDI
        Else
            Dim strFormNameParent = ""
            ' The caller's form name is recorded with the registration. The wait dialog is shown
            ' only when there is a caller form to pass to ShowForm, and it is closed under the
            ' same condition after MDIAdd.
            If MainForm IsNot Nothing Then
                strFormNameParent = MainForm.Name
                WaitFormDialog.ShowForm(MainForm, colString("311"), colString("205"))
            End If
            frmObject = New F_DokumenteOffice() With {
                .MdiParent = MdiParentForm()
            }
            frmObject.RunMDI(bolReadOnly)
            c_mdi.MDIAdd(frmObject.Handle, cnMDIDokumenteOffice, c_SharedData.ID_User, strFormNameParent)
            If MainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
            End If
        End If
        Return frmObject
    End Function

    ''' <summary>
    ''' Opens the protocol window for one STEH_PROTOKOLL_KOPF row, or for a new one with ID 0, which
    ''' gets its own key "F_StehProtokol0". Write access needs the STEH rights node and, for an
    ''' existing row, a successful C_Lock.LockOn. A failed lock downgrades the window to read-only
    ''' instead of refusing to open it.
    ''' </summary>
    Public Shared Function RunF_Steh(ByRef MainForm As Object, ByRef _Id_StehProtokol As Integer) As F_StehProtokol
        Dim cn As String = ""
        Dim bolReadOnly As Boolean
        Dim strFormNameParent As String
        Dim NewMDI As Object = Nothing
        Dim frmF_StehProtokol As F_StehProtokol = Nothing

        cn = "F_StehProtokol" + _Id_StehProtokol.ToString()

        If _Id_StehProtokol <> 0 Then
            ' Only non-zero IDs are checked. A missing row shows FE-G1-27, passes an empty entry
            ' to MDIAdd and returns Nothing before any limit or lock work. Every method here with
            ' an existence check follows this same sequence.
            If C_Data.Table("SELECT ID FROM STEH_PROTOKOLL_KOPF WHERE ID = " & _Id_StehProtokol).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        ' When the limit is reached, Exit Function returns the default of the return type,
        ' Nothing. MaxOpenForm has already shown the message.
        If Not MaxOpenForm("F_StehProtokol", _Id_StehProtokol) Then Exit Function
        If c_mdi.MDIFormOpen(cn, _Id_StehProtokol, frmF_StehProtokol) = False Then
            bolReadOnly = C_Rights.IsNodeReadOnly("STEH")
            If Not bolReadOnly And _Id_StehProtokol <> 0 Then
                ' The lock is requested only when the rights allow writing and the ID is not 0.
                ' The lock name is fixed per record type, so every window type that uses the same
                ' name and ID competes for one lock.
                If Not C_Lock.LockOn("ID_STEH_PROTOKOLL_KOPF", _Id_StehProtokol) Then
                    bolReadOnly = True
                End If
            End If
            strFormNameParent = ""
            If MainForm IsNot Nothing Then
                strFormNameParent = MainForm.Name
                ' ShowForm comes before the form is constructed and CloseForm after MDIAdd, so the
                ' wait dialog stays up through the constructor, Run and registration.
                WaitFormDialog.ShowForm(MainForm, colString("311"), colString("205"))
            End If
            frmF_StehProtokol = New F_StehProtokol() With {
                .MdiParent = MdiParentForm()
            }
            frmF_StehProtokol.Run(_Id_StehProtokol, bolReadOnly)
            NewMDI = frmF_StehProtokol.Handle
            c_mdi.MDIAdd(NewMDI, "F_StehProtokol" + _Id_StehProtokol.ToString(), _Id_StehProtokol, strFormNameParent)
            If MainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
            End If
        End If

        Return frmF_StehProtokol
    End Function

    ''' <summary>
    ''' Reports whether a protocol window with this ID is registered. If one is, it shows FE-GL-91
    ''' with the protocol's NUMMER in braces and raises that window with CallByName, because
    ''' MDIFormGet returns Object. The NUMMER lookup reads Rows(0) without counting rows, so it
    ''' relies on the row still existing while its window is open.
    ''' </summary>
    Public Shared Function RunF_Steh_isOpen(ByRef _Id_StehProtokol As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_StehProtokol" + _Id_StehProtokol.ToString(), _Id_StehProtokol)

        If Not IsNothing(objForm) Then
            ' Meldung is called unqualified here because the file imports LanviVo.C_MssgBox; it is
            ' the same method the Run methods call as C_MssgBox.Meldung.
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM STEH_PROTOKOLL_KOPF WHERE ID = " & _Id_StehProtokol).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Follows the RunF_Steh flow for HAB_KOPF, with rights node HAB and lock name ID_HAB_KOPF.
    ''' RunF_Holz asks for the same lock name and ID, so a HAB window and a Holz window for one head
    ''' compete for one lock. The second to open gets read-only whenever LockOn returns False.
    ''' </summary>
    Public Shared Function RunF_HAB(ByRef pMainForm As Object, ByRef pIdHabKopf As Integer) As F_HAB
        Dim bolReadOnly As Boolean
        Dim strFormNameParent As String
        Dim NewMDI As Object = Nothing
        Dim frmF_HAB As F_HAB = Nothing

        If pIdHabKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM HAB_KOPF WHERE ID = " & pIdHabKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_HAB", pIdHabKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_HAB" + pIdHabKopf.ToString(), pIdHabKopf, frmF_HAB) = False Then
            bolReadOnly = C_Rights.IsNodeReadOnly("HAB")
            If Not bolReadOnly And pIdHabKopf <> 0 Then
                If Not C_Lock.LockOn("ID_HAB_KOPF", pIdHabKopf) Then
                    bolReadOnly = True
                End If
            End If
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If

            ' Reads a property named modal from the caller through late binding, so pMainForm must
            ' expose one. When it is True, the form gets no MdiParent and stays a top-level
            ' window. Otherwise it becomes a child of the workspace.
            If CBool(CallByName(pMainForm, "modal", CallType.Get)) Then
                frmF_HAB = New F_HAB
            Else
                frmF_HAB = New F_HAB() With {
                    .MdiParent = MdiParentForm
                }
            End If
            frmF_HAB.Run(pIdHabKopf, bolReadOnly)
            NewMDI = frmF_HAB.Handle
            c_mdi.MDIAdd(NewMDI, "F_HAB" + pIdHabKopf.ToString(), pIdHabKopf, strFormNameParent)
            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
                ' BringToFront runs after the wait dialog closes, so the new window ends up ahead
                ' of the caller form.
                frmF_HAB.BringToFront()
            End If
        End If
        Return frmF_HAB
    End Function

    ''' <summary>
    ''' Works like RunF_Steh_isOpen, but the message names the head by HAB_KOPF.NAME.
    ''' </summary>
    Public Shared Function RunF_HAB_isOpen(ByRef pIdHabKopf As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_HAB" + pIdHabKopf.ToString(), pIdHabKopf)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pIdHabKopf).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Mirrors RunF_HAB for the Holz view of a HAB_KOPF row, with the same existence query, rights
    ''' node and lock name, but its own key prefix "F_Holz" and RunMDI instead of Run. Because the
    ''' keys differ, a HAB window and a Holz window for the same head can be registered at the same
    ''' time.
    ''' </summary>
    Public Shared Function RunF_Holz(ByRef pMainForm As Object, ByRef pIdHabKopf As Integer) As F_Holz
        Dim bolReadOnly As Boolean
        Dim strFormNameParent As String
        Dim NewMDI As Object = Nothing
        Dim frmF_Holz As F_Holz = Nothing

        If pIdHabKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM HAB_KOPF WHERE ID = " & pIdHabKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_Holz", pIdHabKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_Holz" + pIdHabKopf.ToString(), pIdHabKopf, frmF_Holz) = False Then
            bolReadOnly = C_Rights.IsNodeReadOnly("HAB")
            If Not bolReadOnly And pIdHabKopf <> 0 Then
                If Not C_Lock.LockOn("ID_HAB_KOPF", pIdHabKopf) Then
                    bolReadOnly = True
                End If
            End If
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If

            If CBool(CallByName(pMainForm, "modal", CallType.Get)) Then
                frmF_Holz = New F_Holz
            Else
                frmF_Holz = New F_Holz() With {
                    .MdiParent = MdiParentForm
                }
            End If
            frmF_Holz.RunMDI(pIdHabKopf, bolReadOnly)
            NewMDI = frmF_Holz.Handle
            c_mdi.MDIAdd(NewMDI, "F_Holz" + pIdHabKopf.ToString(), pIdHabKopf, strFormNameParent)
            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
                frmF_Holz.BringToFront()
            End If
        End If
        Return frmF_Holz
    End Function

    ''' <summary>
    ''' Looks up the "F_Holz" key and, like the HAB check, names the head by HAB_KOPF.NAME.
    ''' </summary>
    Public Shared Function RunF_Holz_isOpen(ByRef pIdHabKopf As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Holz" + pIdHabKopf.ToString(), pIdHabKopf)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pIdHabKopf).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens the billing-data window for a HAB head. Besides the existence check, the head must
    ''' have at least one HAB row. Read-only comes from the caller rather than from rights, and the
    ''' lock name ID_HAB_KOPF_RECH_DATA differs from ID_HAB_KOPF, so this window and a HAB window
    ''' for the same head each hold their own lock. MaxOpenForm's prefix test also counts this
    ''' window toward the "F_HAB" limit.
    ''' </summary>
    Public Shared Function RunF_HAB_Rech_Data(ByRef pMainForm As Object, ByRef pIdHabKopf As Integer, pIdItem As Integer,
                                        ByVal pbolReadOnly As Boolean, SelectedTabPage As String, selectedID_HabArt As Integer) As F_HAB_Rech_Data
        Dim strFormNameParent As String
        Dim NewMDI As Object = Nothing
        Dim frmF_HAB_Rech_Data As F_HAB_Rech_Data = Nothing

        If pIdHabKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM HAB_KOPF WHERE ID = " & pIdHabKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        ' The count query runs even for ID 0. Rows(0)(0) is the COUNT value, compared with 0 after
        ' conversion at run time. A count of 0 shows FE-GL-97 and returns Nothing without
        ' registering anything.
        If C_Data.Table("SELECT COUNT(ID) FROM HAB WHERE ID_HAB_KOPF = " & pIdHabKopf).Rows(0)(0) = 0 Then
            C_MssgBox.Meldung("FE-GL-97", ucMssgBoxTyp.ThrowError, "", "")
            Return Nothing
        End If

        If Not MaxOpenForm("F_HAB_Rech_Data", pIdHabKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_HAB_Rech_Data" + pIdHabKopf.ToString(), pIdHabKopf, frmF_HAB_Rech_Data) = False Then
            If Not pbolReadOnly Then
                If Not C_Lock.LockOn("ID_HAB_KOPF_RECH_DATA", pIdHabKopf) Then
                    pbolReadOnly = True
                End If
            End If
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            frmF_HAB_Rech_Data = New F_HAB_Rech_Data() With {
                .MdiParent = MdiParentForm()
            }
            ' Run receives pMainForm.Handle, so this path needs a caller form even though the
            ' wait-dialog code tests pMainForm for Nothing. pIdItem, SelectedTabPage and
            ' selectedID_HabArt pass through to Run unchanged.
            frmF_HAB_Rech_Data.Run(pIdHabKopf, pIdItem, pbolReadOnly, SelectedTabPage, selectedID_HabArt, pMainForm.Handle)
            NewMDI = frmF_HAB_Rech_Data.Handle
            c_mdi.MDIAdd(NewMDI, "F_HAB_Rech_Data" + pIdHabKopf.ToString(), pIdHabKopf, strFormNameParent)
            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
                frmF_HAB_Rech_Data.BringToFront()
            End If
        End If
        Return frmF_HAB_Rech_Data
    End Function

    Public Shared Function RunF_HAB_Rech_Data_isOpen(ByRef pIdHabKopf As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_HAB_Rech_Data" + pIdHabKopf.ToString(), pIdHabKopf)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & pIdHabKopf).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Calls the four-argument overload with isNew False.
    ''' </summary>
    Public Shared Function RunF_Rech(ByRef pMainForm As Object, ByRef pIdRechKopf As Integer, ByVal Typ As String) As F_Rech
        Return RunF_Rech(pMainForm, pIdRechKopf, Typ, False)
    End Function

    ''' <summary>
    ''' Opens an invoice window, with rights taken from the node named by Typ. Mid(Typ, 8) hands
    ''' RunMDI everything from the eighth character on, so a 10-character Typ passes its last 3
    ''' characters. Only an existing invoice is ever opened: with ID 0 the limit and open checks
    ''' still run, but nothing is created and no message is shown.
    ''' </summary>
    Public Shared Function RunF_Rech(ByRef pMainForm As Object, ByRef pIdRechKopf As Integer, ByVal Typ As String, ByVal isNew As Boolean) As F_Rech
        Dim bolReadOnly As Boolean = C_Rights.IsNodeReadOnly(Typ)
        Dim frmF_Rech As F_Rech = Nothing
        Dim NewMDI As Object = Nothing

        If pIdRechKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM RECH_KOPF WHERE ID = " & pIdRechKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_Rech", pIdRechKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_Rech" + pIdRechKopf.ToString(), pIdRechKopf, frmF_Rech) = False Then
            ' Creation is nested inside this ID test. With ID 0 control falls through to Return,
            ' and frmF_Rech still holds only what MDIFormOpen left in it.
            If pIdRechKopf <> 0 Then
                If Not bolReadOnly Then
                    If Not C_Lock.LockOn("ID_RECH_KOPF", pIdRechKopf) Then
                        bolReadOnly = True
                    End If
                End If
                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If
                frmF_Rech = New F_Rech() With {
                    .MdiParent = MdiParentForm()
                }
                frmF_Rech.RunMDI(pIdRechKopf, bolReadOnly, Mid(Typ, 8), isNew)
                NewMDI = frmF_Rech.Handle
                c_mdi.MDIAdd(NewMDI, "F_Rech" + pIdRechKopf.ToString(), pIdRechKopf, strFormNameParent)

                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                End If
            End If
        End If
        Return frmF_Rech
    End Function

    ''' <summary>
    ''' Checks the "F_Rech" key and names the invoice by RECH_KOPF.NUMMER.
    ''' </summary>
    Public Shared Function RunF_Rech_isOpen(ByRef pIdRechKopf As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Rech" + pIdRechKopf.ToString(), pIdRechKopf)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID = " & pIdRechKopf).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Follows RunF_Rech for ANGEBOT_KOPF, with rights node pTyp and lock name ID_ANGEBOT_KOPF.
    ''' Mid(pTyp, 11) drops the first 10 characters before RunMDI. Here too, ID 0 passes the checks
    ''' but creates no window and returns Nothing.
    ''' </summary>
    Public Shared Function RunF_Angebot(ByRef pMainForm As Object, ByRef pIdAngebotKopf As Integer, ByVal pTyp As String) As F_Angebot
        Dim bolReadOnly As Boolean = C_Rights.IsNodeReadOnly(pTyp)
        Dim frmF_Angebot As F_Angebot = Nothing
        Dim NewMDI As Object = Nothing

        If pIdAngebotKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM ANGEBOT_KOPF WHERE ID = " & pIdAngebotKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_Angebot", pIdAngebotKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_Angebot" + pIdAngebotKopf.ToString(), pIdAngebotKopf, frmF_Angebot) = False Then
            If pIdAngebotKopf <> 0 Then
                If Not bolReadOnly Then
                    If Not C_Lock.LockOn("ID_ANGEBOT_KOPF", pIdAngebotKopf) Then
                        bolReadOnly = True
                    End If
                End If
                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If
                frmF_Angebot = New F_Angebot() With {
                        .MdiParent = MdiParentForm()
                    }
                frmF_Angebot.RunMDI(pIdAngebotKopf, bolReadOnly, Mid(pTyp, 11))
                NewMDI = frmF_Angebot.Handle
                c_mdi.MDIAdd(NewMDI, "F_Angebot" + pIdAngebotKopf.ToString(), pIdAngebotKopf, strFormNameParent)

                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                End If
            End If
        End If
        Return frmF_Angebot
    End Function

    ''' <summary>
    ''' Checks the "F_Angebot" key and names the offer by ANGEBOT_KOPF.NUMMER.
    ''' </summary>
    Public Shared Function RunF_Angebot_isOpen(ByRef pIdAngebotKopf As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Angebot" + pIdAngebotKopf.ToString(), pIdAngebotKopf)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM ANGEBOT_KOPF WHERE ID = " & pIdAngebotKopf).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Works like RunF_Angebot for BM_KOPF, with the fixed rights node BM and lock name ID_BM_KOPF.
    ''' ID 0 likewise creates nothing, and RunMDI receives no type text.
    ''' </summary>
    Public Shared Function RunF_BM(ByRef pMainForm As Object, ByRef pIdBM_KOPF As Integer) As F_BM
        Dim bolReadOnly As Boolean = C_Rights.IsNodeReadOnly("BM")
        Dim frmF_BM As F_BM = Nothing
        Dim NewMDI As Object = Nothing

        If pIdBM_KOPF <> 0 Then
            If C_Data.Table("SELECT ID FROM BM_KOPF WHERE ID = " & pIdBM_KOPF).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_BM", pIdBM_KOPF) Then Exit Function
        If c_mdi.MDIFormOpen("F_BM" + pIdBM_KOPF.ToString(), pIdBM_KOPF, frmF_BM) = False Then
            If pIdBM_KOPF <> 0 Then
                If Not bolReadOnly Then
                    If Not C_Lock.LockOn("ID_BM_KOPF", pIdBM_KOPF) Then
                        bolReadOnly = True
                    End If
                End If
                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If
                frmF_BM = New F_BM() With {
                    .MdiParent = MdiParentForm()
                }
                frmF_BM.RunMDI(pIdBM_KOPF, bolReadOnly)
                NewMDI = frmF_BM.Handle
                c_mdi.MDIAdd(NewMDI, "F_BM" + pIdBM_KOPF.ToString(), pIdBM_KOPF, strFormNameParent)

                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                End If
            End If
        End If
        Return frmF_BM
    End Function

    ''' <summary>
    ''' Checks the "F_BM" key and names the record by BM_KOPF.NAME.
    ''' </summary>
    Public Shared Function RunF_BM_isOpen(ByRef pIdBM_KOPF As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_BM" + pIdBM_KOPF.ToString(), pIdBM_KOPF)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NAME FROM BM_KOPF WHERE ID = " & pIdBM_KOPF).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens a contract window and, unlike RunF_Rech, can also create a new contract. For ID 0 it
    ''' looks up the T_KAT_ADRESS row whose TYP equals Mid(pTyp, 14), which is everything after the
    ''' first 13 characters. It then checks numbering with c_vertrag.CheckGenVertragNummer and has
    ''' c_vertrag.New_Vertrag create the contract. Because pId_VertragKopf is ByRef, its value after
    ''' New_Vertrag is what the lock, Run, the register key and the caller all see.
    ''' </summary>
    Public Shared Function RunF_Vertrag(ByRef pMainForm As Object, ByRef pId_VertragKopf As Integer, ByVal pTyp As String) As F_Vertrag
        Dim bolReadOnly As Boolean
        Dim frmObject As F_Vertrag = Nothing
        Dim NewMDI As Object = Nothing

        If pId_VertragKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM VERTRAG_KOPF WHERE ID = " & pId_VertragKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        ' The limit and open checks use the ID as it was passed in, so for a new contract they
        ' look at "F_Vertrag0". Registration happens later under whatever ID New_Vertrag leaves.
        If Not MaxOpenForm("F_Vertrag", pId_VertragKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_Vertrag" + pId_VertragKopf.ToString(), pId_VertragKopf, frmObject) = False Then
            If pId_VertragKopf = 0 Then
                ' Single quotes in the type text are doubled for the SQL literal, so O'X becomes
                ' O''X. Rows(0)(0) is read without a row count, so a matching T_KAT_ADRESS row
                ' must exist for this type.
                Dim iID_T_KAT_ADRESS As Integer = C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE  TYP = '" & Replace(Mid(pTyp, 14), "'", "''") & "'").Rows(0)(0)
                Dim bolReadOnly2 = False
                ' bolReadOnly2 only receives the ByRef output of CheckGenVertragNummer and is not
                ' used afterwards. A False result ends the method with Nothing.
                If Not c_vertrag.CheckGenVertragNummer(iID_T_KAT_ADRESS, bolReadOnly2) Then Exit Function
            End If
            If pId_VertragKopf = 0 Then
                If Not c_vertrag.New_Vertrag(pMainForm, pId_VertragKopf, Mid(pTyp, 14)) Then Exit Function
            End If
            ' Read-only is decided after any new contract has been created. Unlike most record
            ' types here, the lock is requested whenever rights allow writing, with no test on the
            ' ID.
            bolReadOnly = C_Rights.IsNodeReadOnly(pTyp)
            If Not bolReadOnly Then
                If Not C_Lock.LockOn("ID_VERTRAG_KOPF", pId_VertragKopf) Then
                    bolReadOnly = True
                End If
            End If
            Dim strFormNameParent As String = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            frmObject = New F_Vertrag() With {
                .MdiParent = MdiParentForm()
            }
            frmObject.Run(pId_VertragKopf, bolReadOnly, Mid(pTyp, 14))
            NewMDI = frmObject.Handle
            c_mdi.MDIAdd(NewMDI, "F_Vertrag" + pId_VertragKopf.ToString(), pId_VertragKopf, strFormNameParent)
            If pMainForm IsNot Nothing Then WaitFormDialog.CloseForm()
        End If
        Return frmObject
    End Function

    ''' <summary>
    ''' Checks the "F_Vertrag" key and names the contract by VERTRAG_KOPF.NUMMER.
    ''' </summary>
    Public Shared Function RunF_Vertrag_isOpen(ByRef pIdVertragKOPF As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Vertrag" + pIdVertragKOPF.ToString(), pIdVertragKOPF)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & pIdVertragKOPF).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens an order window under key prefix "F_Auftrag_Kopf". For a new order, ID 0, it first
    ''' calls the stored procedure cust_wfp_AUFTRAG_KOPF_NUMMER_SEL with the user and ACL IDs. The
    ''' AUFTRAG number generator is consulted only when that call yields no row or an empty first
    ''' cell. If the generator reports it cannot generate, FE-AU-01 is shown and Nothing is
    ''' returned.
    ''' </summary>
    Public Shared Function RunF_Auftrage(ByRef pMainForm As Object, ByRef pIdAuftragKopf As Integer) As F_Auftrag
        Dim bolReadOnly As Boolean
        Dim NewMDI As Object = Nothing
        Dim frmF_Auftrag As F_Auftrag = Nothing

        If pIdAuftragKopf = 0 Then
            Dim dt As DataTable = C_Data.Table("cust_wfp_AUFTRAG_KOPF_NUMMER_SEL", {
            C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
            C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})

            ' OrElse stops Rows(0) from being read when the result has no rows, so an empty result
            ' and an empty first cell both lead to the generator check.
            If dt.Rows.Count = 0 OrElse dt.Rows(0)(0).ToString() = "" Then
                Dim objNr As New C_GenNr("AUFTRAG")

                If Not objNr.isPossibleGen Then
                    C_MssgBox.Meldung("FE-AU-01", ucMssgBoxTyp.ThrowError, "", "")
                    Exit Function
                End If
            End If

            dt = Nothing
        End If

        If pIdAuftragKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM AUFTRAG_KOPF WHERE ID = " & pIdAuftragKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_Auftrag_Kopf", pIdAuftragKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_Auftrag_Kopf" + pIdAuftragKopf.ToString(), pIdAuftragKopf, frmF_Auftrag) = False Then
            bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAGE")
            ' The lock is requested only for an existing order, and only when the AUFTRAGE node
            ' allows writing.
            If Not bolReadOnly And pIdAuftragKopf <> 0 Then
                If Not C_Lock.LockOn("ID_AUFTRAG_KOPF", pIdAuftragKopf) Then
                    bolReadOnly = True
                End If
            End If
            Dim strFormNameParent As String = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            ' Besides the MDI parent, the form receives the caller form through its Mainform
            ' property. That value may be Nothing when no caller form was passed.
            frmF_Auftrag = New F_Auftrag() With {
                .MdiParent = MdiParentForm(),
                .Mainform = pMainForm
            }
            frmF_Auftrag.RunMDI(pIdAuftragKopf, bolReadOnly)
            NewMDI = frmF_Auftrag.Handle
            c_mdi.MDIAdd(NewMDI, "F_Auftrag_Kopf" + pIdAuftragKopf.ToString(), pIdAuftragKopf, strFormNameParent)
            If pMainForm IsNot Nothing Then WaitFormDialog.CloseForm()
        End If
        Return frmF_Auftrag
    End Function

    ''' <summary>
    ''' Uses the same "F_Auftrag_Kopf" prefix as the registration, not the form's class name, and
    ''' names the order by AUFTRAG_KOPF.NUMMER.
    ''' </summary>
    Public Shared Function RunF_Auftrage_isOpen(ByRef pIdAuftragKopf As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Auftrag_Kopf" + pIdAuftragKopf.ToString(), pIdAuftragKopf)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM AUFTRAG_KOPF WHERE ID = " & pIdAuftragKopf).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens a receipt window. bIsNewBeleg is fixed from the incoming ID before anything else and
    ''' passed to RunMDI along with pRunNextNew and the caller form. For ID 0 the BELEG number
    ''' generator must be able to generate, otherwise FE-BE-01 is shown and Nothing returned. The
    ''' lock on ID_BELEGE_KOPF is requested whenever the BELEGE node allows writing, including for
    ''' ID 0.
    ''' </summary>
    Public Shared Function RunF_Belege(ByRef pMainForm As Object, ByRef pIdBelegeKopf As Integer, ByVal pRunNextNew As Boolean) As F_Belege
        Dim bolReadOnly As Boolean
        Dim frmF_Belege As F_Belege = Nothing
        Dim NewMDI As Object = Nothing

        Dim bIsNewBeleg = pIdBelegeKopf = 0
        If pIdBelegeKopf = 0 Then
            Dim objNr As New C_GenNr("BELEG")
            If objNr.isPossibleGen = False Then
                C_MssgBox.Meldung("FE-BE-01", ucMssgBoxTyp.ThrowError, "", "")
                Exit Function
            End If
        End If

        If pIdBelegeKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM BELEGE_KOPF WHERE ID = " & pIdBelegeKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_Belege", pIdBelegeKopf) Then Exit Function

        If c_mdi.MDIFormOpen("F_Belege" + pIdBelegeKopf.ToString(), pIdBelegeKopf, frmF_Belege) = False Then

            bolReadOnly = C_Rights.IsNodeReadOnly("BELEGE")
            If Not bolReadOnly Then
                If Not C_Lock.LockOn("ID_BELEGE_KOPF", pIdBelegeKopf) Then
                    bolReadOnly = True
                End If
            End If
            Dim strFormNameParent As String = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            frmF_Belege = New F_Belege() With {
                .MdiParent = MdiParentForm()
            }
            frmF_Belege.RunMDI(bIsNewBeleg, pIdBelegeKopf, bolReadOnly, pRunNextNew, pMainForm)
            NewMDI = frmF_Belege.Handle
            c_mdi.MDIAdd(NewMDI, "F_Belege" + pIdBelegeKopf.ToString(), pIdBelegeKopf, strFormNameParent)
            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
            End If
        End If
        Return frmF_Belege
    End Function

    ''' <summary>
    ''' Checks the "F_Belege" key and names the receipt by BELEGE_KOPF.NUMMER.
    ''' </summary>
    Public Shared Function RunF_Belege_isOpen(ByRef pIdBelegeKopf As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Belege" + pIdBelegeKopf.ToString(), pIdBelegeKopf)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM BELEGE_KOPF WHERE ID = " & pIdBelegeKopf).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens an import window for one file. XDocument.Load parses the file only to confirm it is
    ''' well-formed XML: any exception shows FE-G1-58 with the bare file name and exits. The parsed
    ''' document is discarded, so only the path reaches RunMDI. The register key is the type name
    ''' plus the full path with ID 0, so the same file under a differently written path counts as a
    ''' different window.
    ''' </summary>
    Public Shared Function RunF_Import_JALVEVIA(ByRef pMainForm As Object, pFileName As String) As F_Import_JALVEVIA
        Dim strFormNameParent As String
        Dim NewMDI As Object = Nothing
        Dim frmF_Import_JALVEVIA As F_Import_JALVEVIA = Nothing

        Try
            XDocument.Load(pFileName)
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-58{" + IO.Path.GetFileName(pFileName) + "}", ucMssgBoxTyp.ThrowExclamation, "", "")
            Exit Function
        End Try

        If File.Exists(pFileName) = False Then
            C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
            c_mdi.MDIAdd(Nothing, "", 0, "")
            Exit Function
        End If

        ' The path serves as the limit-check ID, so the exact-match shortcut in MaxOpenForm fires
        ' for a window already registered on this exact path string.
        If Not MaxOpenForm("F_Import_JALVEVIA", pFileName) Then Exit Function
        If c_mdi.MDIFormOpen("F_Import_JALVEVIA" + pFileName, 0, frmF_Import_JALVEVIA) = False Then
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            frmF_Import_JALVEVIA = New F_Import_JALVEVIA() With {
                .MdiParent = MdiParentForm()
            }
            frmF_Import_JALVEVIA.RunMDI(pFileName)
            NewMDI = frmF_Import_JALVEVIA.Handle
            c_mdi.MDIAdd(NewMDI, "F_Import_JALVEVIA" + pFileName, 0, strFormNameParent)
            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
            End If
        End If
        Return frmF_Import_JALVEVIA
    End Function

    ''' <summary>
    ''' The message shows the file name without folder or extension, so C:\imp\a.xml is shown as
    ''' "a".
    ''' </summary>
    Public Shared Function RunF_Import_JALVEVIA_isOpen(ByRef pFileName As String) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Import_JALVEVIA" + pFileName, 0)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" + Path.GetFileNameWithoutExtension(pFileName) + "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Follows the JALVEVIA import without the XML check. A missing file shows FE-G1-27, passes an
    ''' empty entry to the register and exits with Nothing.
    ''' </summary>
    Public Shared Function RunF_Import_NG_mobile(ByRef pMainForm As Object, pFileName As String) As F_Import_NG_mobile
        Dim strFormNameParent As String
        Dim NewMDI As Object = Nothing
        Dim frmF_Import_NG_mobile As F_Import_NG_mobile = Nothing

        If File.Exists(pFileName) = False Then
            C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
            c_mdi.MDIAdd(Nothing, "", 0, "")
            Exit Function
        End If

        If Not MaxOpenForm("F_Import_NG_mobile", pFileName) Then Exit Function
        If c_mdi.MDIFormOpen("F_Import_NG_mobile" + pFileName, 0, frmF_Import_NG_mobile) = False Then
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            frmF_Import_NG_mobile = New F_Import_NG_mobile() With {
                .MdiParent = MdiParentForm()
            }
            frmF_Import_NG_mobile.RunMDI(pFileName)
            NewMDI = frmF_Import_NG_mobile.Handle
            c_mdi.MDIAdd(NewMDI, "F_Import_NG_mobile" + pFileName, 0, strFormNameParent)
            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
            End If
        End If
        Return frmF_Import_NG_mobile
    End Function

    ''' <summary>
    ''' Looks the path-based key up with ID 0 and names the file without folder or extension.
    ''' </summary>
    Public Shared Function RunF_Import_NG_mobile_isOpen(ByRef pFileName As String) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Import_NG_mobile" + pFileName, 0)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" + Path.GetFileNameWithoutExtension(pFileName) + "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Follows the same flow as RunF_Import_NG_mobile under key prefix "F_Import_WFP" plus the full
    ''' path.
    ''' </summary>
    Public Shared Function RunF_Import_WFP(ByRef pMainForm As Object, pFileName As String) As F_Import_WFP
        Dim strFormNameParent As String
        Dim NewMDI As Object = Nothing
        Dim frmF_Import_WFP As F_Import_WFP = Nothing

        If File.Exists(pFileName) = False Then
            C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
            c_mdi.MDIAdd(Nothing, "", 0, "")
            Exit Function
        End If

        If Not MaxOpenForm("F_Import_WFP", pFileName) Then Exit Function
        If c_mdi.MDIFormOpen("F_Import_WFP" + pFileName, 0, frmF_Import_WFP) = False Then
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            frmF_Import_WFP = New F_Import_WFP() With {
                .MdiParent = MdiParentForm()
            }
            frmF_Import_WFP.RunMDI(pFileName)
            NewMDI = frmF_Import_WFP.Handle
            c_mdi.MDIAdd(NewMDI, "F_Import_WFP" + pFileName, 0, strFormNameParent)
            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
            End If
        End If
        Return frmF_Import_WFP
    End Function

    ''' <summary>
    ''' Looks the path-based key up with ID 0 and names the file without folder or extension.
    ''' </summary>
    Public Shared Function RunF_Import_WFP_isOpen(ByRef pFileName As String) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Import_WFP" + pFileName, 0)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" + Path.GetFileNameWithoutExtension(pFileName) + "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens the contract import window for one file. bolRefresh starts False and is set True in
    ''' only two cases: the file does not exist, or it lacks a VERTRAG_KOPF table and is moved away.
    ''' A refusal by MaxOpenForm or an already open window leaves it False. The C_ImpVertrag
    ''' instance built here is the one passed to RunMDI.
    ''' </summary>
    Public Shared Function RunF_Import_Vertrag(ByRef pMainForm As Object, pFileName As String, ByRef bolRefresh As Boolean) As F_Import_Vertrag
        Dim strFormNameParent As String
        Dim frmF_Import_Vertrag As F_Import_Vertrag = Nothing
        Dim objImpVertrag As C_ImpVertrag
        bolRefresh = False
        If File.Exists(pFileName) = False Then
            C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
            bolRefresh = True
            Exit Function
        End If

        If Not MaxOpenForm("F_Import_Vertrag", pFileName) Then Exit Function
        Dim NewMDI As Object = Nothing
        If c_mdi.MDIFormOpen("F_Import_Vertrag" + pFileName, 0, frmF_Import_Vertrag) = False Then
            objImpVertrag = New C_ImpVertrag(pFileName)
            ' The check looks only for a table named VERTRAG_KOPF in the data set that
            ' C_ImpVertrag built from the file. Without that table, the form is never created.
            If Not objImpVertrag.dsVertrag.Tables.Contains("VERTRAG_KOPF") Then
                C_MssgBox.Meldung("FE-G1-53{" + pFileName + "}", ucMssgBoxTyp.ThrowError, "", "")
                Try
                    ' Inserts "abgewiesen" as a folder before the file name. For C:\in\a.xml,
                    ' InStrRev finds the last backslash at position 6, Left keeps "C:\in\", and
                    ' Mid from position 6 gives "\a.xml", so the target is C:\in\abgewiesen\a.xml.
                    Dim strFileNeu As String = Microsoft.VisualBasic.Left(pFileName, InStrRev(pFileName, "\")) + "abgewiesen" + Mid(pFileName, InStrRev(pFileName, "\"))
                    ' An existing target is deleted first because the two-argument File.Move
                    ' throws when the destination exists. A missing abgewiesen folder also makes
                    ' Move throw, which the Catch reports with Err.Description.
                    If File.Exists(strFileNeu) Then File.Delete(strFileNeu)
                    File.Move(pFileName, strFileNeu)
                Catch
                    C_MssgBox.ucMssgBox(Err.Description, ucMssgBoxTyp.ThrowError, "", "")
                End Try
                bolRefresh = True
            Else
                strFormNameParent = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If
                frmF_Import_Vertrag = New F_Import_Vertrag() With {
                    .MdiParent = MdiParentForm()
                }

                frmF_Import_Vertrag.RunMDI(pFileName, objImpVertrag)
                NewMDI = frmF_Import_Vertrag.Handle
                c_mdi.MDIAdd(NewMDI, "F_Import_Vertrag" + pFileName, 0, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                End If
            End If
        End If
        Return frmF_Import_Vertrag
    End Function

    ''' <summary>
    ''' Looks the path-based key up with ID 0 and names the file without folder or extension.
    ''' </summary>
    Public Shared Function RunF_Import_Vertrag_isOpen(ByRef pFileName As String) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Import_Vertrag" + pFileName, 0)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" + Path.GetFileNameWithoutExtension(pFileName) + "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens a timber store window. The open check runs before MaxOpenForm, so an already
    ''' registered store is returned without a limit check. Read-only comes from the caller. The
    ''' lock ID_HOLZLAGER is requested whenever that flag is False, including for ID 0.
    ''' pIdT_HOLZLAGERGRUPPE goes only to RunMDI and is not part of the key.
    ''' </summary>
    Public Shared Function RunF_HolzLager(ByRef pMainForm As Object, pIdT_HOLZLAGERGRUPPE As Integer, ByVal pId_HolzLager As Integer, ByVal pReadOnly As Boolean) As F_HolzLager
        Dim strFormNameParent As String
        Dim NewMDI As Object = Nothing
        Dim frmF_HolzLager As F_HolzLager = Nothing

        If pId_HolzLager <> 0 Then
            If C_Data.Table("SELECT ID FROM HOLZLAGER WHERE ID = " & pId_HolzLager).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not c_mdi.MDIFormOpen("F_HolzLager" + pId_HolzLager.ToString(), pId_HolzLager, frmF_HolzLager) Then
            If MaxOpenForm("F_HolzLager", pId_HolzLager) Then

                If Not pReadOnly Then
                    If Not C_Lock.LockOn("ID_HOLZLAGER", pId_HolzLager) Then
                        pReadOnly = True
                    End If
                End If

                strFormNameParent = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If
                frmF_HolzLager = New F_HolzLager() With {
                    .MdiParent = MdiParentForm()
                }
                frmF_HolzLager.RunMDI(pIdT_HOLZLAGERGRUPPE, pId_HolzLager, pReadOnly)

                NewMDI = frmF_HolzLager.Handle
                c_mdi.MDIAdd(NewMDI, "F_HolzLager" + pId_HolzLager.ToString(), pId_HolzLager, strFormNameParent)

                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_HolzLager.BringToFront()
                End If
            End If
        End If
        Return frmF_HolzLager
    End Function

    ''' <summary>
    ''' Checks the "F_HolzLager" key and names the store by HOLZLAGER.NUMMER.
    ''' </summary>
    Public Shared Function RunF_HolzLager_isOpen(ByRef pIdHolzlager As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_HolzLager" + pIdHolzlager.ToString(), pIdHolzlager)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM HOLZLAGER WHERE ID = " & pIdHolzlager).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Calls the four-argument overload with RunInEditMode False.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_BM(ByRef pMainForm As Object, ByRef pIdBereitsMeldung As Integer, ByVal Typ As String) As F_BRIRIVO_BM
        Return RunF_BRIRIVO_BM(pMainForm, pIdBereitsMeldung, Typ, False)
    End Function

    ''' <summary>
    ''' Follows the RunF_HolzLager order, open check before limit, for BEREITSMELDUNG. Rights come
    ''' from node Typ, and the lock ID_BEREITSMELDUNG is requested whenever writing is allowed,
    ''' including for ID 0. RunInEditMode passes to RunMDI unchanged.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_BM(ByRef pMainForm As Object, ByRef pIdBereitsMeldung As Integer, ByVal Typ As String, ByVal RunInEditMode As Boolean) As F_BRIRIVO_BM
        Dim bolReadOnly As Boolean
        Dim frmF_BRIRIVO_BM As F_BRIRIVO_BM = Nothing
        Dim NewMDI As Object = Nothing

        If pIdBereitsMeldung <> 0 Then
            If C_Data.Table("SELECT ID FROM BEREITSMELDUNG WHERE ID = " & pIdBereitsMeldung).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not c_mdi.MDIFormOpen("F_BRIRIVO_BM" + pIdBereitsMeldung.ToString(), pIdBereitsMeldung, frmF_BRIRIVO_BM) Then
            If MaxOpenForm("F_BRIRIVO_BM", pIdBereitsMeldung) Then
                bolReadOnly = C_Rights.IsNodeReadOnly(Typ)
                If Not bolReadOnly Then
                    If Not C_Lock.LockOn("ID_BEREITSMELDUNG", pIdBereitsMeldung) Then
                        bolReadOnly = True
                    End If
                End If
                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If
                frmF_BRIRIVO_BM = New F_BRIRIVO_BM() With {
                    .MdiParent = MdiParentForm()
                }
                frmF_BRIRIVO_BM.RunMDI(pIdBereitsMeldung, bolReadOnly, RunInEditMode)
                NewMDI = frmF_BRIRIVO_BM.Handle
                c_mdi.MDIAdd(NewMDI, "F_BRIRIVO_BM" + pIdBereitsMeldung.ToString(), pIdBereitsMeldung, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_BRIRIVO_BM.BringToFront()
                End If
            End If

        End If
        Return frmF_BRIRIVO_BM
    End Function

    ''' <summary>
    ''' Checks the "F_BRIRIVO_BM" key and names the record by BEREITSMELDUNG.NUMMER.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_BM_isOpen(ByRef pIdBereitsMeldung As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_BRIRIVO_BM" + pIdBereitsMeldung.ToString(), pIdBereitsMeldung)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM BEREITSMELDUNG WHERE ID = " & pIdBereitsMeldung).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)

    End Function

    ''' <summary>
    ''' Calls the four-argument overload with RunInEditMode False.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_TA(ByRef pMainForm As Object, ByRef pIdTransportAuftrag As Integer, pTyp As String) As F_BRIRIVO_TA
        Return RunF_BRIRIVO_TA(pMainForm, pIdTransportAuftrag, pTyp, False)
    End Function

    Public Shared Function RunF_BRIRIVO_TA(ByRef pMainForm As Object, ByRef pIdTransportAuftrag As Integer, pTyp As String, ByVal RunInEditMode As Boolean) As F_BRIRIVO_TA
        ' Loads its own collection because the generator message needs key "2179" besides the two
        ' wait-dialog keys. This collection, not colString, supplies the wait-dialog texts in this
        ' method.
        Dim colLang2 As Collection = C_Loc.LoadColString(0, "205,311,2179", "")
        Dim bolReadOnly As Boolean
        Dim frmF_BRIRIVO_TA As F_BRIRIVO_TA = Nothing
        Dim NewMDI As Object = Nothing

        ' A new transport order, ID 0, needs the TRANSPORT number generator to be able to
        ' generate. Otherwise FE-G1-33 is shown with text "2179" in braces and Nothing is
        ' returned.
        If pIdTransportAuftrag = 0 Then
            Dim objNr As New C_GenNr("TRANSPORT")
            If objNr.isPossibleGen = False Then
                C_MssgBox.Meldung("FE-G1-33{" & colLang2("2179") & "}", ucMssgBoxTyp.ThrowError, "", "")
                Exit Function
            End If
        End If

        If pIdTransportAuftrag <> 0 Then
            If C_Data.Table("SELECT ID FROM TRANSPORTAUFTRAG WHERE ID = " & pIdTransportAuftrag).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not c_mdi.MDIFormOpen("F_BRIRIVO_TA" + pIdTransportAuftrag.ToString(), pIdTransportAuftrag, frmF_BRIRIVO_TA) Then
            ' The prefix "F_BRIRIVO_TA" also matches the key "F_BRIRIVO_TA_PlanWerk", so an open
            ' planning window counts toward these 5.
            If MaxOpenForm("F_BRIRIVO_TA", pIdTransportAuftrag) Then
                ' Rights come from node pTyp. The lock ID_TRANSPORTAUFTRAG is requested whenever
                ' writing is allowed, with no test on the ID.
                bolReadOnly = C_Rights.IsNodeReadOnly(pTyp)
                If Not bolReadOnly Then
                    If Not C_Lock.LockOn("ID_TRANSPORTAUFTRAG", pIdTransportAuftrag) Then
                        bolReadOnly = True
                    End If
                End If

                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colLang2("311"), colLang2("205"))
                End If
                frmF_BRIRIVO_TA = New F_BRIRIVO_TA() With {
                    .MdiParent = MdiParentForm()
                }

                frmF_BRIRIVO_TA.RunMDI(pIdTransportAuftrag, bolReadOnly, RunInEditMode)
                NewMDI = frmF_BRIRIVO_TA.Handle
                c_mdi.MDIAdd(NewMDI, "F_BRIRIVO_TA" + pIdTransportAuftrag.ToString(), pIdTransportAuftrag, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_BRIRIVO_TA.BringToFront()
                End If
            End If
        End If
        Return frmF_BRIRIVO_TA
    End Function

    ''' <summary>
    ''' Checks the "F_BRIRIVO_TA" key and names the order by TRANSPORTAUFTRAG.NUMMER.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_TA_isOpen(ByRef _ID_TransAuft As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_BRIRIVO_TA" + _ID_TransAuft.ToString(), _ID_TransAuft)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM TRANSPORTAUFTRAG WHERE ID = " & _ID_TransAuft).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Calls the four-argument overload with RunInEditMode False.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_Anlieferbestatig(ByRef pMainForm As Object, ByRef pId_Kopf As Integer, pTyp As String) As F_BRIRIVO_Anlieferbestatig
        Return RunF_BRIRIVO_Anlieferbestatig(pMainForm, pId_Kopf, pTyp, False)
    End Function

    ''' <summary>
    ''' Mirrors RunF_BRIRIVO_TA for ANLIEFERBESTAETIGUNG: its own collection with key "2269" for the
    ''' generator message, generator ANLIEFERBESTAETIGUNG for ID 0, rights from pTyp and lock
    ''' ID_ANLIEFERBESTAETIGUNG. The open check runs before the limit check.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_Anlieferbestatig(ByRef pMainForm As Object, ByRef pId_Kopf As Integer, pTyp As String, ByVal RunInEditMode As Boolean) As F_BRIRIVO_Anlieferbestatig
        Dim colLang2 As Collection = C_Loc.LoadColString(0, "205,311,2269", "")
        Dim bolReadOnly As Boolean
        Dim frmF_BRIRIVO_Anlieferbestatig As F_BRIRIVO_Anlieferbestatig = Nothing
        Dim NewMDI As Object = Nothing

        If pId_Kopf = 0 Then
            Dim objNr As New C_GenNr("ANLIEFERBESTAETIGUNG")
            If objNr.isPossibleGen = False Then
                C_MssgBox.Meldung("FE-G1-33{" & colLang2("2269") & "}", ucMssgBoxTyp.ThrowError, "", "")
                Exit Function
            End If
        End If

        If pId_Kopf <> 0 Then
            If C_Data.Table("SELECT ID FROM ANLIEFERBESTAETIGUNG WHERE ID = " & pId_Kopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not c_mdi.MDIFormOpen("F_BRIRIVO_Anlieferbestatig" + pId_Kopf.ToString(), pId_Kopf, frmF_BRIRIVO_Anlieferbestatig) Then
            If MaxOpenForm("F_BRIRIVO_Anlieferbestatig", pId_Kopf) Then
                bolReadOnly = C_Rights.IsNodeReadOnly(pTyp)
                If Not bolReadOnly Then
                    If Not C_Lock.LockOn("ID_ANLIEFERBESTAETIGUNG", pId_Kopf) Then
                        bolReadOnly = True
                    End If
                End If

                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colLang2("311"), colLang2("205"))
                End If
                frmF_BRIRIVO_Anlieferbestatig = New F_BRIRIVO_Anlieferbestatig() With {
                    .MdiParent = MdiParentForm()
                }

                frmF_BRIRIVO_Anlieferbestatig.RunMDI(pId_Kopf, bolReadOnly, RunInEditMode)
                NewMDI = frmF_BRIRIVO_Anlieferbestatig.Handle
                c_mdi.MDIAdd(NewMDI, "F_BRIRIVO_Anlieferbestatig" + pId_Kopf.ToString(), pId_Kopf, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_BRIRIVO_Anlieferbestatig.BringToFront()
                End If
            End If
        End If
        Return frmF_BRIRIVO_Anlieferbestatig
    End Function

    ''' <summary>
    ''' Uses the same key "F_BRIRIVO_Anlieferbestatig" as RunF_BRIRIVO_Anlieferbestatig and names
    ''' the record by ANLIEFERBESTAETIGUNG.NUMMER.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_AnlieferBestetig_isOpen(ByRef _ID_TransAuft_DC As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_BRIRIVO_Anlieferbestatig" + _ID_TransAuft_DC.ToString(), _ID_TransAuft_DC)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM ANLIEFERBESTAETIGUNG WHERE ID = " & _ID_TransAuft_DC).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens a single reconciliation window under a fixed key with ID 0, with no rights, lock or
    ''' wait dialog. Run takes no arguments, and nothing is returned to the caller.
    ''' </summary>
    Public Shared Sub RunF_BRIRIVO_Abgleich()
        Dim cn As String = "F_BRIRIVO_Abgleich"
        Dim frmF_BRIRIVO_Abgleich As F_BRIRIVO_Abgleich
        Dim NewMDI As Object = Nothing

        If Not MaxOpenForm("F_BRIRIVO_Abgleich", "") Then Exit Sub
        If Not c_mdi.MDIFormOpen(cn, 0, Nothing) Then
            frmF_BRIRIVO_Abgleich = New F_BRIRIVO_Abgleich() With {
                .MdiParent = MdiParentForm()
            }
            frmF_BRIRIVO_Abgleich.Run()
            NewMDI = frmF_BRIRIVO_Abgleich.Handle
            c_mdi.MDIAdd(NewMDI, cn, 0, "")
        End If
    End Sub

    ''' <summary>
    ''' Works like RunF_BRIRIVO_Abgleich. Its key starts with "F_CIM", so while open it counts
    ''' toward RunF_CIM's limit of 5.
    ''' </summary>
    Public Shared Sub RunF_CIM_Abgleich()
        Dim cn As String = "F_CIM_Abgleich"
        Dim frmF_CIM_Abgleich As F_CIM_Abgleich
        Dim NewMDI As Object = Nothing

        If Not MaxOpenForm("F_CIM_Abgleich", "") Then Exit Sub
        If Not c_mdi.MDIFormOpen(cn, 0, Nothing) Then
            frmF_CIM_Abgleich = New F_CIM_Abgleich() With {
                .MdiParent = MdiParentForm()
            }
            frmF_CIM_Abgleich.Run()
            NewMDI = frmF_CIM_Abgleich.Handle
            c_mdi.MDIAdd(NewMDI, cn, 0, "")
        End If
    End Sub

    ''' <summary>
    ''' Works like RunF_CIM_Abgleich. "F_CIM_AbgleichLfs" starts with "F_CIM_Abgleich", so this
    ''' window also counts in that method's prefix test, as well as in RunF_CIM's.
    ''' </summary>
    Public Shared Sub RunF_CIM_AbgleichLfs()
        Dim cn As String = "F_CIM_AbgleichLfs"
        Dim frmF_CIM_AbgleichLfs As F_CIM_AbgleichLfs
        Dim NewMDI As Object = Nothing

        If Not MaxOpenForm("F_CIM_AbgleichLfs", "") Then Exit Sub
        If Not c_mdi.MDIFormOpen(cn, 0, Nothing) Then
            frmF_CIM_AbgleichLfs = New F_CIM_AbgleichLfs() With {
                .MdiParent = MdiParentForm()
            }
            frmF_CIM_AbgleichLfs.Run()
            NewMDI = frmF_CIM_AbgleichLfs.Handle
            c_mdi.MDIAdd(NewMDI, cn, 0, "")
        End If
    End Sub

    ''' <summary>
    ''' Calls the four-argument overload with RunInEditMode False.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_LSCH(ByRef pMainForm As Object, ByRef pIdLieferschein As Integer, pTyp As String) As F_BRIRIVO_LSCH
        Return RunF_BRIRIVO_LSCH(pMainForm, pIdLieferschein, pTyp, False)
    End Function
    ''' <summary>
    ''' Follows RunF_BRIRIVO_BM for LIEFERSCHEIN, with rights from pTyp and lock ID_LIEFERSCHEIN
    ''' requested whenever writing is allowed. The open check comes before the limit check.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_LSCH(ByRef pMainForm As Object, ByRef pIdLieferschein As Integer, pTyp As String, ByVal RunInEditMode As Boolean) As F_BRIRIVO_LSCH
        Dim bolReadOnly As Boolean
        Dim frmF_BRIRIVO_Lieferschein As F_BRIRIVO_LSCH = Nothing
        Dim NewMDI As Object = Nothing

        If pIdLieferschein <> 0 Then
            If C_Data.Table("SELECT ID FROM LIEFERSCHEIN WHERE ID = " & pIdLieferschein).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not c_mdi.MDIFormOpen("F_BRIRIVO_LSCH" + pIdLieferschein.ToString(), pIdLieferschein, frmF_BRIRIVO_Lieferschein) Then
            If MaxOpenForm("F_BRIRIVO_LSCH", pIdLieferschein) Then
                bolReadOnly = C_Rights.IsNodeReadOnly(pTyp)
                If Not bolReadOnly Then
                    If Not C_Lock.LockOn("ID_LIEFERSCHEIN", pIdLieferschein) Then
                        bolReadOnly = True
                    End If
                End If
                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If

                frmF_BRIRIVO_Lieferschein = New F_BRIRIVO_LSCH() With {
                    .MdiParent = MdiParentForm()
                }
                frmF_BRIRIVO_Lieferschein.RunMDI(pIdLieferschein, bolReadOnly, RunInEditMode)
                NewMDI = frmF_BRIRIVO_Lieferschein.Handle
                c_mdi.MDIAdd(NewMDI, "F_BRIRIVO_LSCH" + pIdLieferschein.ToString(), pIdLieferschein, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_BRIRIVO_Lieferschein.BringToFront()
                End If
            End If
        End If
        Return frmF_BRIRIVO_Lieferschein
    End Function

    ''' <summary>
    ''' Checks the "F_BRIRIVO_LSCH" key and names the delivery note by LIEFERSCHEIN.NUMMER.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_LSCH_isOpen(ByRef pIdLieferschein As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_BRIRIVO_LSCH" + pIdLieferschein.ToString(), pIdLieferschein)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM LIEFERSCHEIN WHERE ID = " & pIdLieferschein).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Calls the four-argument overload with RunInEditMode False.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_Annahmeschein(ByRef pMainForm As Object, ByRef pIdKopf As Integer, pTyp As String) As F_BRIRIVO_Annahmeschein
        Return RunF_BRIRIVO_Annahmeschein(pMainForm, pIdKopf, pTyp, False)
    End Function
    ''' <summary>
    ''' Follows RunF_BRIRIVO_LSCH for ANNAHMESCHEIN, with lock ID_ANNAHMESCHEIN and rights from
    ''' pTyp. The open check comes before the limit check.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_Annahmeschein(ByRef pMainForm As Object, ByRef pIdKopf As Integer, pTyp As String, ByVal RunInEditMode As Boolean) As F_BRIRIVO_Annahmeschein
        Dim bolReadOnly As Boolean
        Dim frmF_BRIRIVO_Annahmeschein As F_BRIRIVO_Annahmeschein = Nothing
        Dim NewMDI As Object = Nothing

        If pIdKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM ANNAHMESCHEIN WHERE ID = " & pIdKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not c_mdi.MDIFormOpen("F_BRIRIVO_Annahmeschein" + pIdKopf.ToString(), pIdKopf, frmF_BRIRIVO_Annahmeschein) Then
            If MaxOpenForm("F_BRIRIVO_Annahmeschein", pIdKopf) Then
                bolReadOnly = C_Rights.IsNodeReadOnly(pTyp)
                If Not bolReadOnly Then
                    If Not C_Lock.LockOn("ID_ANNAHMESCHEIN", pIdKopf) Then
                        bolReadOnly = True
                    End If
                End If
                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If

                frmF_BRIRIVO_Annahmeschein = New F_BRIRIVO_Annahmeschein() With {
                    .MdiParent = MdiParentForm()
                }
                frmF_BRIRIVO_Annahmeschein.RunMDI(pIdKopf, bolReadOnly, RunInEditMode)
                NewMDI = frmF_BRIRIVO_Annahmeschein.Handle
                c_mdi.MDIAdd(NewMDI, "F_BRIRIVO_Annahmeschein" + pIdKopf.ToString(), pIdKopf, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_BRIRIVO_Annahmeschein.BringToFront()
                End If
            End If
        End If
        Return frmF_BRIRIVO_Annahmeschein
    End Function


    ''' <summary>
    ''' The ID given here is matched against the "F_BRIRIVO_Annahmeschein" key and looked up in
    ''' ANNAHMESCHEIN for the message.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_Annahmeschein_isOpen(ByRef pIdLieferschein As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_BRIRIVO_Annahmeschein" + pIdLieferschein.ToString(), pIdLieferschein)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM ANNAHMESCHEIN WHERE ID = " & pIdLieferschein).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Follows the BRIRIVO pattern for CIM_KOPF, with lock ID_CIM_KOPF. The limit prefix "F_CIM"
    ''' also counts both CIM reconciliation windows.
    ''' </summary>
    Public Shared Function RunF_CIM(ByRef pMainForm As Object, ByRef pIdKopf As Integer, pTyp As String) As F_CIM
        Dim bolReadOnly As Boolean
        Dim frmF_CIM As F_CIM = Nothing
        Dim NewMDI As Object = Nothing

        If pIdKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM CIM_KOPF WHERE ID = " & pIdKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not c_mdi.MDIFormOpen("F_CIM" + pIdKopf.ToString(), pIdKopf, frmF_CIM) Then
            If MaxOpenForm("F_CIM", pIdKopf) Then
                bolReadOnly = C_Rights.IsNodeReadOnly(pTyp)
                If Not bolReadOnly Then
                    If Not C_Lock.LockOn("ID_CIM_KOPF", pIdKopf) Then
                        bolReadOnly = True
                    End If
                End If
                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If

                frmF_CIM = New F_CIM() With {
                    .MdiParent = MdiParentForm()
                }
                frmF_CIM.RunMDI(pIdKopf, bolReadOnly)
                NewMDI = frmF_CIM.Handle
                c_mdi.MDIAdd(NewMDI, "F_CIM" + pIdKopf.ToString(), pIdKopf, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_CIM.BringToFront()
                End If
            End If
        End If
        Return frmF_CIM
    End Function

    ''' <summary>
    ''' Checks the "F_CIM" key and names the record by CIM_KOPF.NUMMER.
    ''' </summary>
    Public Shared Function RunF_CIM_isOpen(ByRef pIdLieferschein As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_CIM" + pIdLieferschein.ToString(), pIdLieferschein)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM CIM_KOPF WHERE ID = " & pIdLieferschein).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Read-only comes straight from the caller, with no rights check and no lock. The open check
    ''' runs before the limit check.
    ''' </summary>
    Public Shared Function RunF_Zeiterfassung(ByRef pMainForm As Object, ByRef pIdKopf As Integer, ByVal bolReadOnly As Boolean) As F_Zeiterfassung
        Dim frmF_Zeiterfassung As F_Zeiterfassung = Nothing
        Dim NewMDI As Object = Nothing

        If pIdKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM ZEIT_ERFASSUNG WHERE ID = " & pIdKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not c_mdi.MDIFormOpen("F_Zeiterfassung" + pIdKopf.ToString(), pIdKopf, frmF_Zeiterfassung) Then
            If MaxOpenForm("F_Zeiterfassung", pIdKopf) Then

                Dim strFormNameParent As String = ""
                If pMainForm IsNot Nothing Then
                    strFormNameParent = pMainForm.Name
                    WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                End If

                frmF_Zeiterfassung = New F_Zeiterfassung() With {
                    .MdiParent = MdiParentForm()
                }
                frmF_Zeiterfassung.RunMDI(pIdKopf, bolReadOnly)
                NewMDI = frmF_Zeiterfassung.Handle
                c_mdi.MDIAdd(NewMDI, "F_Zeiterfassung" + pIdKopf.ToString(), pIdKopf, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_Zeiterfassung.BringToFront()
                End If
            End If
        End If
        Return frmF_Zeiterfassung
    End Function

    Public Shared Function RunF_Zeiterfassung_isOpen(ByRef pIdLieferschein As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Zeiterfassung" + pIdLieferschein.ToString(), pIdLieferschein)

        If Not IsNothing(objForm) Then
            ' No lookup is made here: the message shows the numeric ID itself.
            Meldung("FE-GL-91{" & pIdLieferschein.ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens a single configuration window under key "F_Bririvo_AppConfig" with ID 0. RunMDI takes
    ''' no arguments.
    ''' </summary>
    Public Shared Sub RunF_BRIRIVO_AppConfig()
        Dim frmF_Bririvo_AppConfig As F_Bririvo_AppConfig
        Dim NewMDI As Object = Nothing

        If Not MaxOpenForm("F_Bririvo_AppConfig", "") Then Exit Sub
        If Not c_mdi.MDIFormOpen("F_Bririvo_AppConfig", 0, Nothing) Then
            frmF_Bririvo_AppConfig = New F_Bririvo_AppConfig() With {
                .MdiParent = MdiParentForm()
            }
            frmF_Bririvo_AppConfig.RunMDI()
            NewMDI = frmF_Bririvo_AppConfig.Handle
            c_mdi.MDIAdd(NewMDI, "F_Bririvo_AppConfig", 0, "")
        End If
    End Sub
    ''' <summary>
    ''' Follows the same single-window flow under key "F_OBRINO_AppConfig".
    ''' </summary>
    Public Shared Sub RunF_OBRINO_AppConfig()
        Dim frmobj As F_OBRINO_AppConfig
        Dim NewMDI As Object = Nothing

        If Not MaxOpenForm("F_OBRINO_AppConfig", "") Then Exit Sub
        If Not c_mdi.MDIFormOpen("F_OBRINO_AppConfig", 0, Nothing) Then
            frmobj = New F_OBRINO_AppConfig() With {
                .MdiParent = MdiParentForm()
            }
            frmobj.RunMDI()
            NewMDI = frmobj.Handle
            c_mdi.MDIAdd(NewMDI, "F_OBRINO_AppConfig", 0, "")
        End If

    End Sub
    ''' <summary>
    ''' The planning window is passed to MDIFormOpen and MDIAdd with ID_User as the numeric ID, but
    ''' its string key carries no ID. The limit check passes an empty ID, so its exact match finds
    ''' that key.
    ''' </summary>
    Public Shared Sub RunF_BRIRIVO_TA_PlanWerk(ByVal bolReadOnly As Boolean)
        Dim objF_BRIRIVO_TA_PlanWerk As F_BRIRIVO_TA_PlanWerk
        Dim NewMDI As Object = Nothing

        If Not MaxOpenForm("F_BRIRIVO_TA_PlanWerk", "") Then Exit Sub
        If Not c_mdi.MDIFormOpen("F_BRIRIVO_TA_PlanWerk", ID_User, Nothing) Then
            objF_BRIRIVO_TA_PlanWerk = New F_BRIRIVO_TA_PlanWerk() With {
                .MdiParent = MdiParentForm()
            }
            objF_BRIRIVO_TA_PlanWerk.Run(bolReadOnly)
            NewMDI = objF_BRIRIVO_TA_PlanWerk.Handle
            c_mdi.MDIAdd(NewMDI, "F_BRIRIVO_TA_PlanWerk", ID_User, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the per-user mail sending window. When one is registered, the call acts as a command
    ''' instead of an open request: "STOP" cancels sending and anything else refreshes its data. A
    ''' new window is registered only when RunMDI returns True; otherwise the new form is still
    ''' returned, unregistered. No wait dialog is shown here.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_Email(ByRef pMainForm As Object, pAction As String) As F_BRIRIVO_EmailSend
        Dim strFormNameParent As String
        Dim frmF_BRIRIVO_Email As F_BRIRIVO_EmailSend = Nothing

        If Not MaxOpenForm("F_BRIRIVO_EmailSend", c_SharedData.ID_User) Then Exit Function

        Dim NewMDI As Object = Nothing
        If c_mdi.MDIFormOpen("F_BRIRIVO_EmailSend", c_SharedData.ID_User, frmF_BRIRIVO_Email) Then
            ' The variable passed to MDIFormOpen is tested before use, so a True result with no
            ' form object in it does nothing.
            If frmF_BRIRIVO_Email IsNot Nothing Then
                If pAction = "STOP" Then
                    frmF_BRIRIVO_Email.CancelSending()
                Else
                    frmF_BRIRIVO_Email.RefreshData()
                End If
            End If
        Else
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
            End If
            frmF_BRIRIVO_Email = New F_BRIRIVO_EmailSend() With {
                .MdiParent = MdiParentForm()
            }
            If frmF_BRIRIVO_Email.RunMDI() = True Then
                NewMDI = frmF_BRIRIVO_Email.Handle
                c_mdi.MDIAdd(NewMDI, "F_BRIRIVO_EmailSend", c_SharedData.ID_User, strFormNameParent)
            End If
        End If
        Return frmF_BRIRIVO_Email
    End Function

    ''' <summary>
    ''' Calls the other overload with bolShowMsg True.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_Email_isOpen() As Boolean
        Return RunF_BRIRIVO_Email_isOpen(True)
    End Function
    ''' <summary>
    ''' With bolShowMsg False it only reports whether the window exists, with no message and no
    ''' raising of the window.
    ''' </summary>
    Public Shared Function RunF_BRIRIVO_Email_isOpen(bolShowMsg As Boolean) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_BRIRIVO_EmailSend", c_SharedData.ID_User)

        If Not IsNothing(objForm) Then
            If bolShowMsg Then
                Meldung("FE-GL-91{BRIRIVO-Email}", ucMssgBoxTyp.ThrowError, "", "")
                CallByName(objForm, "bringtofront", CallType.Method)
            End If
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Keeps one Losvorgabe window whatever the ID, under key "F_Losvorgabe" with 0. If one is
    ''' open, the call returns it without passing the new _Id_Losvorgabe to it. Read-only comes from
    ''' the LOSVORGABE node, and no lock is taken.
    ''' </summary>
    Public Shared Function RunF_Losvorgabe(ByRef MainForm As Object, ByRef _Id_Losvorgabe As Integer) As F_Losvorgabe
        Dim bolReadOnly As Boolean
        Dim strFormNameParent As String
        Dim frmF_Losvorgabe As F_Losvorgabe = Nothing

        If Not MaxOpenForm("F_Losvorgabe", 0) Then Exit Function

        Dim NewMDI As Object = Nothing
        If c_mdi.MDIFormOpen("F_Losvorgabe", 0, frmF_Losvorgabe) = False Then
            bolReadOnly = C_Rights.IsNodeReadOnly("LOSVORGABE")
            strFormNameParent = ""
            If MainForm IsNot Nothing Then
                strFormNameParent = MainForm.Name
                WaitFormDialog.ShowForm(MainForm, colString("311"), colString("205"))
            End If
            frmF_Losvorgabe = New F_Losvorgabe() With {
                .MdiParent = MdiParentForm()
            }
            frmF_Losvorgabe.Run(_Id_Losvorgabe, bolReadOnly)
            NewMDI = frmF_Losvorgabe.Handle
            c_mdi.MDIAdd(NewMDI, "F_Losvorgabe", 0, strFormNameParent)
            If MainForm IsNot Nothing Then WaitFormDialog.CloseForm()
        End If
        Return frmF_Losvorgabe
    End Function

    ''' <summary>
    ''' Read-only starts from the caller's pReadOnly instead of a rights node. The lock ID_FBW_KOPF
    ''' is requested only for an existing record that may be written.
    ''' </summary>
    Public Shared Function RunF_FBW_Betriebswerk(ByRef pMainForm As Object, ByRef pIdKopf As Integer, ByVal pReadOnly As Boolean) As F_FBW_Betriebswerk
        Dim bolReadOnly As Boolean = pReadOnly
        Dim frmF_FBW_Betriebswerk As F_FBW_Betriebswerk = Nothing
        Dim NewMDI As Object = Nothing

        If pIdKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM FBW_KOPF WHERE ID = " & pIdKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_FBW_Betriebswerk", pIdKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_FBW_Betriebswerk" + pIdKopf.ToString(), pIdKopf, frmF_FBW_Betriebswerk) = False Then
            If Not bolReadOnly And pIdKopf <> 0 Then
                If Not C_Lock.LockOn("ID_FBW_KOPF", pIdKopf) Then
                    bolReadOnly = True
                End If
            End If
            Dim strFormNameParent As String = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            frmF_FBW_Betriebswerk = New F_FBW_Betriebswerk() With {
                .MdiParent = MdiParentForm()
            }
            frmF_FBW_Betriebswerk.RunMDI(pIdKopf, bolReadOnly)
            NewMDI = frmF_FBW_Betriebswerk.Handle
            c_mdi.MDIAdd(NewMDI, "F_FBW_Betriebswerk" + pIdKopf.ToString(), pIdKopf, strFormNameParent)

            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
                frmF_FBW_Betriebswerk.BringToFront()
            End If
        End If
        Return frmF_FBW_Betriebswerk
    End Function   'F_FBW_Betriebswerk

    Public Shared Function RunF_FBW_Betriebswerk_isOpen(ByRef pIdKopf As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_FBW_Betriebswerk" + pIdKopf.ToString(), pIdKopf)

        If Not IsNothing(objForm) Then
            ' The lookup selects ID, so the message shows the ID read back from FBW_KOPF.
            Meldung("FE-GL-91{" & C_Data.Table("SELECT ID FROM FBW_KOPF WHERE ID = " & pIdKopf).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function 'F_FBW_Betriebswerk_isOpen

    ''' <summary>
    ''' Works out the measure type from the flags on the head's T_OBRINO_MASSNAHMEN row and hands on
    ''' to the three-argument overload. The WHERE clause is built as "ID=0" &amp; pIdKopf, so 17
    ''' gives ID=017, which SQL Server reads as 17, and 0 gives ID=00.
    ''' </summary>
    Public Shared Function RunF_OBRINO_Massnahme(ByRef pMainForm As Object, ByRef pIdKopf As Integer) As F_OBRINO_Massnahme
        Dim Typ As String = ""
        Dim tblTyp As DataTable = C_Data.Table("SELECT " &
"IST_HOLZEINSCHLAG , IST_PFLANZUNG , IST_PFLEGE, IST_KAEFER ,  IST_SONSTIGES " &
"FROM OBRINO_KOPF " &
"LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN " &
"WHERE OBRINO_KOPF.ID=0" & pIdKopf)
        ' No row, or no flag set, returns Nothing with no message. Flags come through a LEFT JOIN,
        ' so a head without a matching T_OBRINO_MASSNAHMEN row yields NULL columns; it counts as a
        ' type with no flag set.
        If tblTyp.Rows.Count > 0 AndAlso Not IsDBNull(tblTyp.Rows(0)("IST_HOLZEINSCHLAG")) Then
            ' The flags are tested in a fixed order that differs from the SELECT list:
            ' HOLZEINSCHLAG, PFLEGE, PFLANZUNG, KAEFER, SONSTIGES. The first true flag wins, so a
            ' row with PFLEGE and KAEFER both set opens as OBRINO_PFLEGE.
            If CBool(tblTyp.Rows(0)("IST_HOLZEINSCHLAG")) Then
                Typ = "OBRINO_HOLZEINSCHLAG"
            ElseIf CBool(tblTyp.Rows(0)("IST_PFLEGE")) Then
                Typ = "OBRINO_PFLEGE"
            ElseIf CBool(tblTyp.Rows(0)("IST_PFLANZUNG")) Then
                Typ = "OBRINO_PFLANZUNG"
            ElseIf CBool(tblTyp.Rows(0)("IST_KAEFER")) Then
                Typ = "OBRINO_KAEFER"
            ElseIf CBool(tblTyp.Rows(0)("IST_SONSTIGES")) Then
                Typ = "OBRINO_SONSTIGES"
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
        tblTyp = Nothing
        ' The derived Typ becomes the rights node in the overload below and is also passed to
        ' RunMDI.
        Return RunF_OBRINO_Massnahme(pMainForm, pIdKopf, Typ)
    End Function

    ''' <summary>
    ''' Follows the usual flow for OBRINO_KOPF, with rights from pTyp and lock ID_OBRINO_KOPF only
    ''' for an existing record. pTyp reaches RunMDI unchanged.
    ''' </summary>
    Public Shared Function RunF_OBRINO_Massnahme(ByRef pMainForm As Object, ByRef pIdKopf As Integer, ByVal pTyp As String) As F_OBRINO_Massnahme
        Dim bolReadOnly As Boolean = C_Rights.IsNodeReadOnly(pTyp)
        Dim frmF_OBRINO_Massnahme As F_OBRINO_Massnahme = Nothing
        Dim NewMDI As Object = Nothing

        If pIdKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM OBRINO_KOPF WHERE ID = " & pIdKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_OBRINO_Massnahme", pIdKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_OBRINO_Massnahme" + pIdKopf.ToString(), pIdKopf, frmF_OBRINO_Massnahme) = False Then
            If Not bolReadOnly And pIdKopf <> 0 Then
                If Not C_Lock.LockOn("ID_OBRINO_KOPF", pIdKopf) Then
                    bolReadOnly = True
                End If
            End If
            Dim strFormNameParent As String = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            frmF_OBRINO_Massnahme = New F_OBRINO_Massnahme() With {
                .MdiParent = MdiParentForm()
            }
            frmF_OBRINO_Massnahme.RunMDI(pIdKopf, pTyp, bolReadOnly)
            NewMDI = frmF_OBRINO_Massnahme.Handle
            c_mdi.MDIAdd(NewMDI, "F_OBRINO_Massnahme" + pIdKopf.ToString(), pIdKopf, strFormNameParent)

            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
                frmF_OBRINO_Massnahme.BringToFront()
            End If
        End If
        Return frmF_OBRINO_Massnahme
    End Function

    ''' <summary>
    ''' Checks the "F_OBRINO_Massnahme" key and names the measure by OBRINO_KOPF.NAME.
    ''' </summary>
    Public Shared Function RunF_OBRINO_Massnahme_isOpen(ByRef pIdKopf As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_OBRINO_Massnahme" + pIdKopf.ToString(), pIdKopf)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NAME FROM OBRINO_KOPF WHERE ID = " & pIdKopf).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Opens the per-user mailing window. As with RunF_BRIRIVO_Email, an existing window treats the
    ''' call as a command: "STOP" cancels sending, and any other action reloads it with pSelIds and
    ''' brings it to front. A new window receives pSelIds through RunMDI.
    ''' </summary>
    Public Shared Function RunF_VersandMail(ByRef pMainForm As Object, pSelIds As String, pAction As String) As F_VersandMail
        Dim strFormNameParent As String
        Dim frmF_Email As F_VersandMail = Nothing

        If Not MaxOpenForm("F_VersandMail", c_SharedData.ID_User) Then Exit Function

        Dim NewMDI As Object = Nothing
        If c_mdi.MDIFormOpen("F_VersandMail", c_SharedData.ID_User, frmF_Email) Then
            If frmF_Email IsNot Nothing Then
                If pAction = "STOP" Then
                    frmF_Email.CancelSending()
                Else
                    frmF_Email.RefreshData(pSelIds, False)
                    frmF_Email.BringToFront()
                End If
            End If
        Else
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                strFormNameParent = pMainForm.Name
            End If
            frmF_Email = New F_VersandMail() With {
                .MdiParent = MdiParentForm()
            }
            ' Registration happens only when RunMDI returns True; the wait dialog is closed either way.
            If frmF_Email.RunMDI(pSelIds) = True Then
                NewMDI = frmF_Email.Handle
                c_mdi.MDIAdd(NewMDI, "F_VersandMail", c_SharedData.ID_User, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_Email.BringToFront()
                End If
            ElseIf pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
            End If
        End If
        Return frmF_Email
    End Function

    ''' <summary>
    ''' Calls the other overload with bolShowMsg True.
    ''' </summary>
    Public Shared Function RunF_VersandMail_isOpen() As Boolean
        Return RunF_VersandMail_isOpen(True)
    End Function

    ''' <summary>
    ''' With bolShowMsg False it only reports whether the window exists, without message or raising.
    ''' </summary>
    Public Shared Function RunF_VersandMail_isOpen(bolShowMsg As Boolean) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_VersandMail", c_SharedData.ID_User)

        If Not IsNothing(objForm) Then
            If bolShowMsg Then
                Meldung("FE-GL-91{Emailversand}", ucMssgBoxTyp.ThrowError, "", "")
                CallByName(objForm, "bringtofront", CallType.Method)
            End If
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Run AI Analyze Dataset Form
    ''' </summary>
    ''' <param name="pMainForm"> Main Form </param>
    Public Shared Function RunF_AIAnalyzeData(ByRef pMainForm As Object, pData As DataTable) As F_AI_AnalyzeData
        ' Keeps one analysis window per user. Unlike most methods here, an already open window is
        ' not returned: the result is Nothing both when it is open and when RunMDI returns False.
        ' A caller therefore gets a form only when a new window was created and registered.
        Dim strFormNameParent As String
        Dim frmF_AI_AnalyzeData As F_AI_AnalyzeData = Nothing

        If Not MaxOpenForm("F_AI_AnalyzeData", c_SharedData.ID_User) Then Return Nothing
        Dim NewMDI As Object = Nothing

        If Not c_mdi.MDIFormOpen("F_AI_AnalyzeData", c_SharedData.ID_User, frmF_AI_AnalyzeData) Then
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                strFormNameParent = pMainForm.Name
            End If
            frmF_AI_AnalyzeData = New F_AI_AnalyzeData() With {
                    .MdiParent = MdiParentForm()
                }
            If frmF_AI_AnalyzeData.RunMDI(pData) = True Then
                NewMDI = frmF_AI_AnalyzeData.Handle
                c_mdi.MDIAdd(NewMDI, "F_AI_AnalyzeData", c_SharedData.ID_User, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_AI_AnalyzeData.BringToFront()
                End If
            Else
                If pMainForm IsNot Nothing Then WaitFormDialog.CloseForm()
                Return Nothing
            End If
        Else
            Return Nothing
        End If

        Return frmF_AI_AnalyzeData
    End Function

    ''' <summary>
    ''' Calls the other overload with bolShowMsg True.
    ''' </summary>
    Public Shared Function RunF_AIAnalyzeData_isOpen() As Boolean
        Return RunF_AIAnalyzeData_isOpen(True)
    End Function

    ''' <summary>
    ''' With bolShowMsg False it only reports whether the window exists, without message or raising.
    ''' </summary>
    Public Shared Function RunF_AIAnalyzeData_isOpen(bolShowMsg As Boolean) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_AI_AnalyzeData", c_SharedData.ID_User)

        If Not IsNothing(objForm) Then
            If bolShowMsg Then
                Meldung("FE-GL-91{AI - Analyze Data}", ucMssgBoxTyp.ThrowError, "", "")
                CallByName(objForm, "bringtofront", CallType.Method)
            End If
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Run AI assistant form
    ''' </summary>
    ''' <param name="pMainForm"> Main form </param>
    Public Shared Function RunF_AIAssistant(ByRef pMainForm As Object) As F_AI_Assistant
        ' Keeps one assistant window per user. RunMDI takes no data; a False result closes the
        ' wait dialog and returns Nothing without registering. An already open window also yields
        ' Nothing.
        Dim strFormNameParent As String
        Dim frmF_AI_Assistant As F_AI_Assistant = Nothing

        If Not MaxOpenForm("F_AI_Assistant", c_SharedData.ID_User) Then Return Nothing
        Dim NewMDI As Object = Nothing

        If Not c_mdi.MDIFormOpen("F_AI_Assistant", c_SharedData.ID_User, frmF_AI_Assistant) Then
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                strFormNameParent = pMainForm.Name
            End If
            frmF_AI_Assistant = New F_AI_Assistant() With {
                .MdiParent = MdiParentForm()
            }
            If frmF_AI_Assistant.RunMDI() = False Then
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                End If
                Return Nothing
            Else
                NewMDI = frmF_AI_Assistant.Handle
                c_mdi.MDIAdd(NewMDI, "F_AI_Assistant", c_SharedData.ID_User, strFormNameParent)

                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_AI_Assistant.BringToFront()
                End If
            End If
        Else
            Return Nothing
        End If


        Return frmF_AI_Assistant
    End Function

    ''' <summary>
    ''' Calls the other overload with bolShowMsg True.
    ''' </summary>
    Public Shared Function RunF_AIAssistant_isOpen() As Boolean
        Return RunF_AIAssistant_isOpen(True)
    End Function

    ''' <summary>
    ''' With bolShowMsg False it only reports whether the window exists, without message or raising.
    ''' </summary>
    Public Shared Function RunF_AIAssistant_isOpen(bolShowMsg As Boolean) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_AI_Assistant", c_SharedData.ID_User)

        If Not IsNothing(objForm) Then
            If bolShowMsg Then
                Meldung("FE-GL-91{AI - Assistent}", ucMssgBoxTyp.ThrowError, "", "")
                CallByName(objForm, "bringtofront", CallType.Method)
            End If
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Run AI Analyze File Form
    ''' </summary>
    ''' <param name="pMainForm"> Main Form </param>
    Public Shared Function RunF_AIAnalyzeFile(ByRef pMainForm As Object, pData As DataTable) As F_AI_AnalyzeFile
        ' Works like RunF_AIAnalyzeData for file analysis, except that a form whose RunMDI returns
        ' False is disposed before Nothing is returned.
        Dim strFormNameParent As String
        Dim frmF_AI_AnalyzeFile As F_AI_AnalyzeFile = Nothing

        If Not MaxOpenForm("F_AI_AnalyzeFile", c_SharedData.ID_User) Then Return Nothing
        Dim NewMDI As Object = Nothing

        If Not c_mdi.MDIFormOpen("F_AI_AnalyzeFile", c_SharedData.ID_User, frmF_AI_AnalyzeFile) Then
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
                strFormNameParent = pMainForm.Name
            End If
            frmF_AI_AnalyzeFile = New F_AI_AnalyzeFile() With {
                    .MdiParent = MdiParentForm()
                }
            If frmF_AI_AnalyzeFile.RunMDI(pData) = True Then
                NewMDI = frmF_AI_AnalyzeFile.Handle
                c_mdi.MDIAdd(NewMDI, "F_AI_AnalyzeFile", c_SharedData.ID_User, strFormNameParent)
                If pMainForm IsNot Nothing Then
                    WaitFormDialog.CloseForm()
                    frmF_AI_AnalyzeFile.BringToFront()
                End If
            Else
                If pMainForm IsNot Nothing Then WaitFormDialog.CloseForm()
                frmF_AI_AnalyzeFile.Dispose()
                Return Nothing
            End If
        Else
            Return Nothing
        End If

        Return frmF_AI_AnalyzeFile
    End Function

    ''' <summary>
    ''' Calls the other overload with bolShowMsg True.
    ''' </summary>
    Public Shared Function RunF_AIAnalyzeFile_isOpen() As Boolean
        Return RunF_AIAnalyzeFile_isOpen(True)
    End Function

    ''' <summary>
    ''' With bolShowMsg False it only reports whether the window exists, without message or raising.
    ''' </summary>
    Public Shared Function RunF_AIAnalyzeFile_isOpen(bolShowMsg As Boolean) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_AI_AnalyzeFile", c_SharedData.ID_User)

        If Not IsNothing(objForm) Then
            If bolShowMsg Then
                Meldung("FE-GL-91{AI Analyze File}", ucMssgBoxTyp.ThrowError, "", "")
                CallByName(objForm, "bringtofront", CallType.Method)
            End If
        End If

        Return Not IsNothing(objForm)
    End Function

    ''' <summary>
    ''' Read-only comes from the caller. The lock ID_FOERDER_KOPF is requested whenever that flag is
    ''' False, including for ID 0. There is no rights check and no BringToFront after the wait
    ''' dialog closes.
    ''' </summary>
    Public Shared Function RunF_Foerder(ByRef pMainForm As Object, ByRef pId_FoerderKopf As Integer, ByVal bolReadOnly As Boolean) As F_Foerder
        Dim strFormNameParent As String
        Dim NewMDI As Object = Nothing
        Dim frmF_Foerder As F_Foerder = Nothing

        If pId_FoerderKopf <> 0 Then
            If C_Data.Table("SELECT ID FROM FOERDER_KOPF WHERE ID = " & pId_FoerderKopf).Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.ThrowError, "", "")
                c_mdi.MDIAdd(Nothing, "", 0, "")
                Return Nothing
            End If
        End If

        If Not MaxOpenForm("F_Foerder", pId_FoerderKopf) Then Exit Function
        If c_mdi.MDIFormOpen("F_Foerder" + pId_FoerderKopf.ToString(), pId_FoerderKopf, frmF_Foerder) = False Then
            If Not bolReadOnly Then
                If Not C_Lock.LockOn("ID_FOERDER_KOPF", pId_FoerderKopf) Then
                    bolReadOnly = True
                End If
            End If
            strFormNameParent = ""
            If pMainForm IsNot Nothing Then
                strFormNameParent = pMainForm.Name
                WaitFormDialog.ShowForm(pMainForm, colString("311"), colString("205"))
            End If
            frmF_Foerder = New F_Foerder() With {
                .MdiParent = MdiParentForm()
            }
            frmF_Foerder.RunMDI(pId_FoerderKopf, bolReadOnly)
            NewMDI = frmF_Foerder.Handle
            c_mdi.MDIAdd(NewMDI, "F_Foerder" + pId_FoerderKopf.ToString(), pId_FoerderKopf, strFormNameParent)

            If pMainForm IsNot Nothing Then
                WaitFormDialog.CloseForm()
            End If
        End If
        Return frmF_Foerder
    End Function   'F_Foerder

    ''' <summary>
    ''' Checks the "F_Foerder" key and names the record by FOERDER_KOPF.NUMMER.
    ''' </summary>
    Public Shared Function RunF_Foerder_isOpen(ByRef pIdFoerderKOPF As Integer) As Boolean
        Dim objForm As Object = c_mdi.MDIFormGet("F_Foerder" + pIdFoerderKOPF.ToString(), pIdFoerderKOPF)

        If Not IsNothing(objForm) Then
            Meldung("FE-GL-91{" & C_Data.Table("SELECT NUMMER FROM FOERDER_KOPF WHERE ID = " & pIdFoerderKOPF).Rows(0)(0).ToString() & "}", ucMssgBoxTyp.ThrowError, "", "")
            CallByName(objForm, "bringtofront", CallType.Method)
        End If

        Return Not IsNothing(objForm)
    End Function   'F_Foerder_isOpen

    ''' <summary>
    ''' Finds the workspace by scanning Application.OpenForms for the Name "F_MdiArbeitsbereich".
    ''' The loop does not stop at a match, so if several forms share that name, the last one in the
    ''' collection wins. It returns Nothing when no such form is open; assigning that to MdiParent
    ''' leaves the new form top-level.
    ''' </summary>
    Private Shared Function MdiParentForm() As Object
        MdiParentForm = Nothing
        For i = 0 To System.Windows.Forms.Application.OpenForms.Count - 1
            If Application.OpenForms.Item(i).Name = "F_MdiArbeitsbereich" Then
                MdiParentForm = Application.OpenForms.Item(i)
            End If
        Next
    End Function

    ''' <summary>
    ''' Disposes every open form except the workspace, the ribbon main form and F_Tiles, but only
    ''' while the workspace is open; otherwise nothing is closed and True is returned. The loop
    ''' counts down because each Dispose removes a form from OpenForms, which would shift the
    ''' indices still to be visited in an upward loop. If the count is the same after a Dispose as
    ''' before it, for example 7 and 7, the result becomes False.
    ''' </summary>
    Public Shared Function CloseF_Main() As Boolean
        Dim bolResult As Boolean = True
        Dim frmMain As Object = MdiParentForm()

        If frmMain IsNot Nothing Then
            For i = System.Windows.Forms.Application.OpenForms.Count - 1 To 0 Step -1
                Select Case Application.OpenForms.Item(i).Name
                    Case "F_MdiArbeitsbereich", "F_Main_Ribb", "F_Tiles"
                    Case Else
                        Dim fcount = Application.OpenForms.Count
                        Application.OpenForms.Item(i).Dispose()
                        If fcount = Application.OpenForms.Count Then bolResult = False
                End Select
            Next
        End If
        Return bolResult
    End Function

    ''' <summary>
    ''' The address, goods catalogue, forest-care contract and map windows are 017's: these hand on to
    ''' CalneRio.c_mdiRun, so both programs' callers keep one register of open windows.
    ''' </summary>
    Public Shared Function RunF_Adr(ByRef MainForm As Object, ByRef _ID_ADR As Integer, ByVal Typ As String) As CalneRio.F_Adresse
        ' MainForm and _ID_ADR are handed on ByRef, so any value the CalneRio method writes to
        ' them reaches this method's caller.
        Return CalneRio.c_mdiRun.RunF_Adr(MainForm, _ID_ADR, Typ)
    End Function

    Public Shared Function RunF_Adr_isOpen(ByRef _ID_ADR As Integer) As Boolean
        Return CalneRio.c_mdiRun.RunF_Adr_isOpen(_ID_ADR)
    End Function

    ''' <summary>
    ''' Both IDs stay ByRef through the whole chain, so anything the CalneRio method assigns to
    ''' either one arrives in the caller's variables.
    ''' </summary>
    Public Shared Function RunF_Warenkat(ByRef MainForm As Object, ByRef pIdWarenKatalogByRef As Integer, ByRef pIdSourceWarenKatalog As Integer) As CalneRio.F_Warenkatalog
        Return CalneRio.c_mdiRun.RunF_Warenkat(MainForm, pIdWarenKatalogByRef, pIdSourceWarenKatalog)
    End Function

    Public Shared Function RunF_Warenkat_isOpen(ByRef ID_Warenkat As Integer) As Boolean
        Return CalneRio.c_mdiRun.RunF_Warenkat_isOpen(ID_Warenkat)
    End Function

    ''' <summary>
    ''' MainForm and _ID_WPF are passed on ByRef, so changes made by CalneRio's method come back to
    ''' the caller.
    ''' </summary>
    Public Shared Function RunF_WPF(ByRef MainForm As Object, ByRef _ID_WPF As Integer) As CalneRio.F_Waldpflegevertrag
        Return CalneRio.c_mdiRun.RunF_WPF(MainForm, _ID_WPF)
    End Function

    ''' <summary>
    ''' Only the main form is ByRef here; the node tag, grid view and action pass by value to
    ''' CalneRio's method.
    ''' </summary>
    Public Shared Function RunF_GMapGridView(ByRef pMainForm As Object, ByVal pNodeTag As String, ByVal pGridview As DevExpress.XtraGrid.Views.Grid.GridView, pAction As String) As CalneRio.F_GMapGridView
        Return CalneRio.c_mdiRun.RunF_GMapGridView(pMainForm, pNodeTag, pGridview, pAction)
    End Function

    ''' <summary>
    ''' Passes bolShowMsg on unchanged and returns CalneRio's answer as is.
    ''' </summary>
    Public Shared Function RunF_GMapGridView_isOpen(ByVal bolShowMsg As Boolean) As Boolean
        Return CalneRio.c_mdiRun.RunF_GMapGridView_isOpen(bolShowMsg)
    End Function

End Class
