' Keeps a shared registry of windows so that a form identified by a key and a selection ID can be
' found and reused, and so that a closing child form can hand a selected ID back to the main form
' it belongs to. Each entry is a four-element array holding either a window handle (IntPtr) or the
' form object itself, the key, the selection ID and the name of the main form to return to. MDIAdd
' registers a form, MDIFormOpen and MDIFormGet look entries up by key and ID, and MDIFormClose
' either disposes the form or, on refresh, clears the entry's key and stores the chosen ID. An
' entry with an empty key is the handover state: MDICloseWithChange finds it by main-form name,
' returns its ID and disposes its form, and the sweeps in MDIFormOpen and MDIFormClose dispose and
' drop any such entry they reach. Several paths behave differently when the application's product
' name matches a fixed string.
Imports System.Windows.Forms

Public Class c_mdi
    ''' <summary>
    ''' Entries are Object() arrays indexed 0 object or handle, 1 key, 2 selection ID, 3 main form
    ''' name; the methods below walk the list from the end so that removing the current entry leaves
    ''' the lower indices still to be visited unchanged.
    ''' </summary>
    Private Shared arrMDI As New ArrayList
    ''' <summary>
    ''' Hinzufügen eines Form-Objekts, evtl. mit Key und Select-ID
    ''' </summary>
    ''' <param name="pObjectByRef">Zu überwachendes Objekt</param>
    ''' <remarks>Bei dieser Methode wird die zugewiesene Nummer im Shown-Ereignis aufgehoben</remarks>
    Public Shared Sub MDIAdd(ByRef pObjectByRef As Object, pKeyOfForm As String, pSelID As Integer, pMainFormName As String)
        ' zum Index:
        ' 0: Objekt
        ' 1: Key zum exklusiven Testen
        ' 2: Select-ID zum Zuordnen der Auswahl
        arrMDI.Add(New Object() {pObjectByRef, pKeyOfForm, pSelID, pMainFormName})

        ' Initialisieren der Form vornehmen, falls schon eine instanziierte Form übergeben wird
        Try
            ' Any failure while wiring up the form is swallowed, so the entry stays registered
            ' even if InitForm throws.
            InitForm(pObjectByRef)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Evtl. vorhandene Form initialisieren
    ''' </summary>
    Private Shared Sub InitForm(pObject As Object)
        ' Form initialisieren, falls schon als Objekt erzeugt
        ' Ein Handle als IntPtr wird dazu verwendet
        If pObject IsNot Nothing Then
            ' Only a window handle is looked up; a form object passed in directly gets no Shown
            ' handler here.
            If TypeOf pObject Is IntPtr Then
                For n As Integer = 0 To Application.OpenForms.Count - 1
                    ' Forms named WaitForm, F_Splash or DemoWaitForm are never matched, even if
                    ' their handle equals the one given.
                    If Application.OpenForms(n).Name <> "WaitForm" AndAlso _
                        Application.OpenForms(n).Name <> "F_Splash" AndAlso _
                        Application.OpenForms(n).Name <> "DemoWaitForm" Then
                        ' pObject holds a boxed IntPtr, so Equals compares the handle values, not
                        ' object references.
                        If Application.OpenForms(n).Handle.Equals(pObject) Then
                            With Application.OpenForms(n)
                                ' Wenn keine MDI-Child dann OnShown
                                If Not .IsMdiChild Then
                                    ' Variablen sichern
                                    AddHandler .Shown, Sub(s, e)
                                                           ' Shown fires when the form is first displayed, so a
                                                           ' top-level form is then focused and raised once;
                                                           ' MDI children get no handler at all.
                                                           .Focus()
                                                           .BringToFront()
                                                           .TopLevel = True
                                                       End Sub
                                End If
                            End With
                        End If
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the live registry list itself, so changes made through it alter the state every
    ''' method here reads.
    ''' </summary>
    Public Shared ReadOnly Property alMDI() As ArrayList
        Get
            Return arrMDI
        End Get
    End Property
    ''' <summary>
    ''' Closes or hands back the registered form whose handle equals pHandleObject. With pistRefresh
    ''' True and a main form found, the entry is kept with its key cleared and pSelID stored, for
    ''' MDICloseWithChange to collect; otherwise the form is disposed and its entry removed. Every
    ''' entry already holding an empty key is disposed and removed along the way, whatever
    ''' pHandleObject is.
    ''' </summary>
    Public Shared Sub MDIFormClose(pHandleObject As Object, pistRefresh As Boolean, pSelID As Integer)
        ' Wenn der Code überarbeitet ist, kann die Bauform nur IntPtr sein
        If Application.ProductName.ToUpper = "WINFORSTPRO NG PHA" Then
            ' For this product name the refresh handover is switched off, so a matching form is
            ' always closed, and the whole pass runs inside a Try whose exceptions are discarded.
            pistRefresh = False
            ' Wenn Winforstpro, dann ist Handle der Fensterhandle
            Try
                For n As Integer = arrMDI.Count - 1 To 0 Step -1
                    If arrMDI(n)(1) = "" Then
                        For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                            If Application.OpenForms(k).Handle = arrMDI(n)(0) Then
                                arrMDI(n)(0).dispose()
                            End If
                        Next
                        arrMDI(n)(0) = Nothing
                        arrMDI.Remove(arrMDI(n))
                    Else
                        ' Wenn ein normales Fenster mit Handle übergeben wird
                        If arrMDI(n)(0).GetType.Name = "IntPtr" Then
                            ' Handle entries have no Exit For after a match, so every entry with
                            ' the same handle is processed in this pass.
                            If arrMDI(n)(0) = pHandleObject Then
                                ' Index des allfälligen Arbeitsbereichs ermitteln
                                Dim iMdiArbeitsbereich As Integer = -1
                                ' Picks the form to return to: an open form named as the entry's
                                ' main form wins, and F_Main_Ribb is taken only while nothing has
                                ' been found yet. Example with main name F_Liste: open forms
                                ' [F_Main_Ribb, F_Liste] give index 0 at k=0, then 1 at k=1; in
                                ' the order [F_Liste, F_Main_Ribb] the index stays 0.
                                For k As Integer = 0 To Application.OpenForms.Count - 1
                                    If Application.OpenForms(k).Name = arrMDI(n)(3) Then
                                        iMdiArbeitsbereich = k
                                    ElseIf iMdiArbeitsbereich = -1 And Application.OpenForms(k).Name = "F_Main_Ribb" Then
                                        iMdiArbeitsbereich = k
                                    End If
                                Next
                                ' Refresh needs both the flag and a form to return to; if neither
                                ' main form is open, the child is closed even when a refresh was
                                ' asked for.
                                If pistRefresh And iMdiArbeitsbereich <> -1 Then
                                    ' Refresh ausführen
                                    ' Objekt aber brauchen
                                    arrMDI(n)(1) = ""
                                    ' With the key cleared above, MDIFormOpen no longer finds this
                                    ' entry by key, while MDICloseWithChange finds it by main-form
                                    ' name and returns this ID; the child form itself stays open
                                    ' here.
                                    arrMDI(n)(2) = pSelID
                                    ' Only the main form is raised and activated.
                                    Application.OpenForms(iMdiArbeitsbereich).BringToFront()
                                    Application.OpenForms(iMdiArbeitsbereich).Activate()
                                Else
                                    ' Keine Datenaktualisierung -> Form schliessen
                                    Dim bistMainRibb As Boolean = False
                                    ' Disposing a form takes it out of Application.OpenForms, so
                                    ' this loop runs backwards to keep the remaining indices
                                    ' valid.
                                    For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                        If Application.OpenForms(k).Name <> "WaitForm" Then
                                            If Application.OpenForms(k).Handle = pHandleObject Then
                                                ' Closing the main ribbon form also closes every
                                                ' open F_MdiArbeitsbereich form; that check runs
                                                ' after the loop so the dispose finishes first.
                                                If Application.OpenForms(k).Name = "F_Main_Ribb" Then bistMainRibb = True
                                                Application.OpenForms(k).Dispose()
                                                arrMDI.Remove(arrMDI(n))
                                            End If
                                        End If
                                    Next
                                    If bistMainRibb Then
                                        For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                            If Application.OpenForms(k).Name = "F_MdiArbeitsbereich" Then Application.OpenForms(k).Close()
                                        Next
                                    End If
                                End If
                            End If

                        Else
                            ' Auf gleiches Objekt testen
                            If arrMDI(n)(0).handle = pHandleObject Then
                                ' Index des allfälligen Arbeitsbereichs ermitteln
                                Dim iMdiArbeitsbereich As Integer = -1
                                For k As Integer = 0 To Application.OpenForms.Count - 1
                                    If Application.OpenForms(k).Name = arrMDI(n)(3) Then
                                        iMdiArbeitsbereich = k
                                    ElseIf iMdiArbeitsbereich = -1 And Application.OpenForms(k).Name = "F_Main_Ribb" Then
                                        iMdiArbeitsbereich = k
                                    End If
                                Next
                                If pistRefresh And iMdiArbeitsbereich <> -1 Then
                                    ' Refresh ausführen
                                    ' Objekt aber brauchen
                                    arrMDI(n)(1) = ""
                                    arrMDI(n)(2) = pSelID
                                    Application.OpenForms(iMdiArbeitsbereich).BringToFront()
                                    Application.OpenForms(iMdiArbeitsbereich).Activate()
                                Else
                                    ' Keine Datenaktualisierung -> Form schliessen
                                    arrMDI(n)(0).dispose()
                                    arrMDI(n)(0) = Nothing
                                    arrMDI.Remove(arrMDI(n))
                                    ' Unlike the handle path, a form-object match ends the scan,
                                    ' so entries at lower indices, empty-key ones included, are
                                    ' not swept in this call.
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
        Else
            ' Other product names: the same sweep and matching as above, but refresh is honoured
            ' and no exception is caught, so failures reach the caller.
            For n As Integer = arrMDI.Count - 1 To 0 Step -1
                If arrMDI(n)(1) = "" Then
                    For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                        If Application.OpenForms(k).Handle = arrMDI(n)(0) Then
                            ' Here the open form that owns the stored handle is disposed, rather
                            ' than calling dispose on the stored value.
                            Application.OpenForms(k).Dispose()
                        End If
                    Next
                    arrMDI(n)(0) = Nothing
                    arrMDI.Remove(arrMDI(n))
                Else
                    ' Wenn ein normales Fenster mit Handle übergeben wird
                    If arrMDI(n)(0).GetType.Name = "IntPtr" Then
                        If arrMDI(n)(0) = pHandleObject Then
                            ' Index des allfälligen Arbeitsbereichs ermitteln
                            Dim iMdiArbeitsbereich As Integer = -1
                            For k As Integer = 0 To Application.OpenForms.Count - 1
                                If Application.OpenForms(k).Name = arrMDI(n)(3) Then
                                    iMdiArbeitsbereich = k
                                ElseIf iMdiArbeitsbereich = -1 And Application.OpenForms(k).Name = "F_Main_Ribb" Then
                                    iMdiArbeitsbereich = k
                                End If
                            Next
                            If pistRefresh And iMdiArbeitsbereich <> -1 Then
                                ' Refresh ausführen
                                ' Objekt aber brauchen
                                arrMDI(n)(1) = ""
                                arrMDI(n)(2) = pSelID
                                Application.OpenForms(iMdiArbeitsbereich).BringToFront()
                                Application.OpenForms(iMdiArbeitsbereich).Activate()
                            Else
                                ' Keine Datenaktualisierung -> Form schliessen
                                Dim bistMainRibb As Boolean = False
                                For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                    If Application.OpenForms(k).Name <> "WaitForm" Then
                                        If Application.OpenForms(k).Handle = pHandleObject Then
                                            If Application.OpenForms(k).Name = "F_Main_Ribb" Then bistMainRibb = True
                                            Application.OpenForms(k).Dispose()
                                            arrMDI.Remove(arrMDI(n))
                                        End If
                                    End If
                                Next
                                If bistMainRibb Then
                                    For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                        If Application.OpenForms(k).Name = "F_MdiArbeitsbereich" Then Application.OpenForms(k).Close()
                                    Next
                                End If
                            End If
                        End If

                    Else
                        ' Auf gleiches Objekt testen
                        If arrMDI(n)(0).handle = pHandleObject Then
                            ' Index des allfälligen Arbeitsbereichs ermitteln
                            Dim iMdiArbeitsbereich As Integer = -1
                            For k As Integer = 0 To Application.OpenForms.Count - 1
                                If Application.OpenForms(k).Name = arrMDI(n)(3) Then
                                    iMdiArbeitsbereich = k
                                ElseIf iMdiArbeitsbereich = -1 And Application.OpenForms(k).Name = "F_Main_Ribb" Then
                                    iMdiArbeitsbereich = k
                                End If
                            Next
                            If pistRefresh And iMdiArbeitsbereich <> -1 Then
                                ' Refresh ausführen
                                ' Objekt aber brauchen
                                arrMDI(n)(1) = ""
                                arrMDI(n)(2) = pSelID
                                Application.OpenForms(iMdiArbeitsbereich).BringToFront()
                                Application.OpenForms(iMdiArbeitsbereich).Activate()
                            Else
                                ' Keine Datenaktualisierung -> Form schliessen
                                arrMDI(n)(0).dispose()
                                arrMDI(n)(0) = Nothing
                                arrMDI.Remove(arrMDI(n))
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Looks for a registered form with key pKeyOfForm and selection ID pSelId; if it is still
    ''' visible it is raised, returned through pObjectByRef and True is returned. An invisible match
    ''' is disposed and its entry removed, so the caller gets False and has to create a new
    ''' instance; the same pass also disposes and drops each empty-key entry it reaches.
    ''' </summary>
    Public Shared Function MDIFormOpen(pKeyOfForm As String, pSelId As Integer, ByRef pObjectByRef As Object) As Boolean
        Dim bistfound As Boolean = False

        ' Beide vergleichen (Key und SelID) und Objekt übergeben
        ' Also alle ungesetzten entfernen und auf den gleichen Key und SelID testen
        For n As Integer = arrMDI.Count - 1 To 0 Step -1
            If arrMDI(n)(1) = "" Then
                For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                    If Application.OpenForms(k).Handle = arrMDI(n)(0) Then
                        Application.OpenForms(k).Dispose()
                    End If
                Next
                arrMDI(n)(0) = Nothing
                arrMDI.Remove(arrMDI(n))
            Else
                ' Key and ID must both match, so the same key with IDs 5 and 7 makes two separate
                ' entries that can be open side by side.
                If arrMDI(n)(1) = pKeyOfForm AndAlso arrMDI(n)(2) = pSelId Then
                    ' Wenn ein normales Fenster mit Handle übergeben wird
                    If arrMDI(n)(0).GetType.Name = "IntPtr" Then
                        ' If no open form has the stored handle, nothing happens and the entry
                        ' stays in the list.
                        For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                            If Application.OpenForms(k).Name <> "WaitForm" Then
                                If Application.OpenForms(k).Handle = arrMDI(n)(0) Then
                                    Application.OpenForms(k).BringToFront()
                                    If Application.OpenForms(k).Visible Then
                                        ' A minimized form is restored to Normal before it is
                                        ' handed back.
                                        If Application.OpenForms(k).WindowState = FormWindowState.Minimized Then Application.OpenForms(k).WindowState = FormWindowState.Normal
                                        pObjectByRef = Application.OpenForms(k)
                                        bistfound = True
                                        ' Returns at once, so entries at lower indices are neither
                                        ' checked nor swept.
                                        Return bistfound
                                    Else
                                        ' Falls nicht mehr sichtbar: MDI-Eintrag löschen und erneut instanziieren
                                        Application.OpenForms(k).dispose()
                                        ' The entry is removed while looping over open forms; Exit
                                        ' For leaves that inner loop right after.
                                        arrMDI.Remove(arrMDI(n))
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                        ' Handle abholen und evtl brauchen wir die Instanz selbst einmal um zu schliessen
                        ' Instanz müsste dann wohl ein Formhandle?
                    Else
                        ' Form bringtoFront
                        arrMDI(n)(0).BringToFront()
                        ' Testen auf Sichtbarkeit, falls nicht sichtbar-> im MDI löschen
                        If arrMDI(n)(0).visible Then
                            ' Objekt übergeben
                            pObjectByRef = arrMDI(n)(0)
                            bistfound = True
                            ' Exit For ends the whole scan with True; lower entries are not swept.
                            Exit For
                        Else
                            ' Falls nicht mehr sichtbar: MDI-Eintrag löschen und erneut instanziieren!!!!
                            arrMDI(n)(0).dispose()
                            arrMDI(n)(0) = Nothing
                            ' A failing Remove is rethrown, wrapped, only when the product name
                            ' matches the fixed string; for any other name it is ignored.
                            Try
                                arrMDI.Remove(arrMDI(n))
                            Catch ex As Exception
                                Dim bistThrow As Boolean = True
                                If Application.ProductName.ToUpper <> "WINFORSTPRO NG PHA" Then bistThrow = False
                                If bistThrow Then
                                    Throw New Exception("Fehler in WfpCommGl.c_mdi.MDIFormOpen", ex)
                                End If
                            End Try
                        End If
                    End If
                End If
            End If
        Next

        ' False when nothing matched, or when every match was invisible and has been removed.
        Return bistfound
    End Function

    ''' <summary>
    ''' Returns the registered form for key and selection ID, or Nothing, without changing the list
    ''' or any window. The loop runs downwards and does not stop at a match, so among several
    ''' matches the lowest-index one that yields a value wins; a handle whose form is no longer open
    ''' yields nothing and keeps any value found at a higher index.
    ''' </summary>
    Public Shared Function MDIFormGet(pKeyOfForm As String, pSelID As Integer) As Object
        Dim objreturn As Object = Nothing
        For n As Integer = arrMDI.Count - 1 To 0 Step -1
            ' Beide vergleichen (Key und SelID) und Objekt übergeben
            If arrMDI(n)(1) = pKeyOfForm AndAlso arrMDI(n)(2) = pSelID Then
                ' Bei Winforstpro auf altes Formularobjekt IntPtr testen
                If arrMDI(n)(0).GetType.Name = "IntPtr" Then
                    ' A stored handle is turned back into the open form that owns it, skipping
                    ' WaitForm.
                    For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                        If Application.OpenForms(k).Name <> "WaitForm" Then
                            If Application.OpenForms(k).Handle = arrMDI(n)(0) Then
                                objreturn = Application.OpenForms(k)
                            End If
                        End If
                    Next
                Else
                    ' Objekt direkt übergeben (braucht z. B. keine Instanzierung)
                    objreturn = arrMDI(n)(0)
                End If
            End If
        Next
        Return objreturn
    End Function

    ''' <summary>
    ''' Called with a main form's name, it handles the entries that MDIFormClose put into the
    ''' handover state (empty key) for that form: it returns their stored selection ID as text
    ''' through pSelIdByRef, disposes their form and removes them. Returns True if any such entry
    ''' existed, even when no open form had its handle. Example: an entry holding a handle, an empty
    ''' key, ID 42 and main name F_Main_Ribb, with its form open, gives
    ''' MDICloseWithChange("F_Main_Ribb", s) = True and s = "42".
    ''' </summary>
    Public Shared Function MDICloseWithChange(pFormName As String, ByRef pSelIdByRef As String) As Boolean
        Dim bistfound As Boolean = False
        ' Reset first so that no value passed in by the caller survives when no entry matches.
        pSelIdByRef = ""
        If Application.ProductName.ToUpper <> "WINFORSTPRO NG PHA" Then
            ' The loop does not stop at the first match; each match that finds its form overwrites
            ' pSelIdByRef, so with several matches the lowest-index one decides the result.
            For n As Integer = arrMDI.Count - 1 To 0 Step -1
                ' FormName  immer festgelegt
                If arrMDI(n)(1) = "" AndAlso pFormName = arrMDI(n)(3) Then
                    bistfound = True
                    ' Bei Winforstpro auf altes Formularobjekt IntPtr testen
                    If arrMDI(n)(0).GetType.Name = "IntPtr" Then
                        For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                            If Application.OpenForms(k).Name <> "WaitForm" Then
                                If Application.OpenForms(k).Handle = arrMDI(n)(0) Then
                                    ' The Integer ID is converted to String by this assignment,
                                    ' e.g. 42 becomes "42".
                                    pSelIdByRef = arrMDI(n)(2)
                                    Application.OpenForms(k).Dispose()
                                    Exit For
                                End If
                            End If
                        Next
                        ' Handle abholen und evtl brauchen wir die Instanz selbst einmal um zu schliessen
                        ' Instanz müsste dann wohl ein Formhandle?
                    Else
                        If IsNothing(arrMDI(n)(0)) Then
                            pSelIdByRef = ""
                        Else
                            pSelIdByRef = arrMDI(n)(2)
                            arrMDI(n)(0).dispose()
                            arrMDI(n)(0) = Nothing
                        End If
                    End If
                    ' Removed whether or not its form was found, so a handover entry is collected
                    ' at most once.
                    arrMDI.Remove(arrMDI(n))
                End If

            Next
        Else
            ' For the matching product name the same pass runs inside a Try that discards any
            ' exception, so the result may cover only the entries handled before a failure.
            Try
                For n As Integer = arrMDI.Count - 1 To 0 Step -1
                    ' FormName  immer festgelegt
                    If arrMDI(n)(1) = "" AndAlso pFormName = arrMDI(n)(3) Then
                        bistfound = True
                        ' Bei Winforstpro auf altes Formularobjekt IntPtr testen
                        If arrMDI(n)(0).GetType.Name = "IntPtr" Then
                            For k As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                If Application.OpenForms(k).Name <> "WaitForm" Then
                                    If Application.OpenForms(k).Handle = arrMDI(n)(0) Then
                                        pSelIdByRef = arrMDI(n)(2)
                                        Application.OpenForms(k).Dispose()
                                        Exit For
                                    End If
                                End If
                            Next
                            ' Handle abholen und evtl brauchen wir die Instanz selbst einmal um zu schliessen
                            ' Instanz müsste dann wohl ein Formhandle?
                        Else
                            If IsNothing(arrMDI(n)(0)) Then
                                pSelIdByRef = ""
                            Else
                                pSelIdByRef = arrMDI(n)(2)
                                arrMDI(n)(0).dispose()
                                arrMDI(n)(0) = Nothing
                            End If
                        End If
                        arrMDI.Remove(arrMDI(n))
                    End If

                Next
            Catch ex As Exception

            End Try
        End If
        Return bistfound
    End Function

End Class
