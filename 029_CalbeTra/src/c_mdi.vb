' Keeps a shared registry of open forms so callers can reuse, look up or close the form shown for
' a given key and selection ID. MDIAdd records an entry; MDIFormOpen and MDIFormGet search entries
' by key and ID; MDIFormClose and MDICloseWithChange dispose forms and drop entries. An entry may
' hold the form itself or only its window handle, and a handle is resolved by scanning
' Application.OpenForms for a form whose Handle matches. An empty key marks an entry as parked:
' MDIFormClose and MDIFormOpen dispose every parked entry they pass. The application's product
' name picks between two near-identical paths in the close methods, and the second path swallows
' all exceptions.
Imports System.Windows.Forms


Public Class c_mdi
    ''' <summary>
    ''' Each item is an Object() of four slots: 0 the form object or its IntPtr handle, 1 the key, 2
    ''' the selection ID, 3 the name of the form that opened it. The list is shared across the
    ''' application. It is reached through late binding, so slot types are only checked when used.
    ''' </summary>
    Private Shared ReadOnly arrMDI As New ArrayList()

    ''' <summary>
    ''' The entry is appended before InitForm runs, so it stays registered even when InitForm
    ''' throws, and that exception is discarded. o is never reassigned despite ByRef.
    ''' </summary>
    Public Shared Sub MDIAdd(ByRef o As Object, ByVal KeyOfForm As String, ByVal SelID As Integer, ByVal MainFormName As String)
        arrMDI.Add(New Object() {o, KeyOfForm, SelID, MainFormName})
        Try
            InitForm(o)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when o is a boxed IntPtr. It finds the open form with that handle, skipping the
    ''' wait and splash forms by exact name, and for a form that is not an MDI child it hooks Shown
    ''' to focus it and raise it to top level. Shown fires once, so a form already shown never runs
    ''' the handler.
    ''' </summary>
    Private Shared Sub InitForm(o As Object)
        If Not o Is Nothing AndAlso TypeOf o Is IntPtr Then
            For i As Integer = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms(i).Name <> "WaitForm" Then
                    If Application.OpenForms(i).Name <> "F_Splash" Then
                        If Application.OpenForms(i).Name <> "DemoWaitForm" Then
                            ' Equals on the boxed IntPtr compares the handle values, not object
                            ' identity.
                            If Application.OpenForms.Item(i).Handle.Equals(o) Then
                                Dim fci = Application.OpenForms.Item(i)
                                If Not fci.IsMdiChild Then
                                    AddHandler fci.Shown, Sub(s As Object, e As EventArgs)
                                                              fci.Focus()
                                                              fci.BringToFront()
                                                              fci.TopLevel = True
                                                          End Sub
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Hands out the live list itself, not a copy, so changes made by callers change the registry.
    ''' </summary>
    Public Shared ReadOnly Property alMDI() As ArrayList
        Get
            Return arrMDI
        End Get
    End Property

    ''' <summary>
    ''' Walks the entries from last to first, so removing item i never shifts an entry not yet
    ''' visited. A parked entry is disposed and dropped. A handle or form matching handle is either
    ''' parked, when bolRefresh is set and a caller form is found, or else disposed and removed.
    ''' </summary>
    Public Shared Sub MDIFormClose(ByVal handle As Object, bolRefresh As Boolean, SelID As Integer)
        Dim i As Integer
        Dim j As Integer
        ' The other product path forces bolRefresh to False, so entries are never parked there.
        If Not Application.ProductName.Equals("WINFORSTPRO NG PHA", StringComparison.CurrentCultureIgnoreCase) Then
            For i = arrMDI.Count - 1 To 0 Step -1
                ' In a late-bound comparison a key of Nothing also equals "", so such an entry is
                ' purged as parked too.
                If arrMDI.Item(i)(1) = "" Then
                    For j = Application.OpenForms.Count - 1 To 0 Step -1
                        If Application.OpenForms(j).Handle = arrMDI.Item(i)(0) Then
                            Application.OpenForms(j).Dispose()
                        End If
                    Next
                    ' Remove matches the array by reference, so only this entry goes even if
                    ' another holds the same values.
                    arrMDI.Item(i)(0) = Nothing
                    arrMDI.Remove(arrMDI.Item(i))
                ElseIf arrMDI.Item(i)(0).GetType().Name = "IntPtr" Then
                    If arrMDI.Item(i)(0) = handle Then
                        Dim intIndx As Integer = -1
                        'F_Main_Ribb suchen, ob Dialog vor Aufruf geöffnet war
                        For k As Integer = 0 To Application.OpenForms.Count - 1
                            If Application.OpenForms(k).Name = arrMDI.Item(i)(3) Then
                                intIndx = k
                            ElseIf intIndx = -1 And Application.OpenForms(k).Name = "F_Main_Ribb" Then
                                intIndx = k
                            End If
                        Next

                        ' Parking keeps the form alive under key "" with the new SelID and brings
                        ' the caller forward. For example, SelID 42 leaves {h, "", 42,
                        ' "F_Main_Ribb"}, which a later MDICloseWithChange("F_Main_Ribb", s)
                        ' disposes while setting s to "42" and returning True.
                        If bolRefresh And intIndx <> -1 Then
                            arrMDI.Item(i)(1) = ""
                            arrMDI.Item(i)(2) = SelID

                            Application.OpenForms(intIndx).BringToFront()
                            Application.OpenForms(intIndx).Activate()
                        Else
                            ' The flag is set only when the form being disposed is F_Main_Ribb
                            ' with SlaveForm False, and it triggers closing every
                            ' F_MdiArbeitsbereich afterwards.
                            Dim boyFindF_Main_Ribb As Boolean = False
                            For j = Application.OpenForms.Count - 1 To 0 Step -1
                                If Application.OpenForms(j).Name <> "WaitForm" Then
                                    If Application.OpenForms(j).Handle = handle Then
                                        If Application.OpenForms(j).Name = "F_Main_Ribb" Then
                                            ' SlaveForm is read by late binding, and no Try
                                            ' surrounds this path, so a missing member would
                                            ' propagate to the caller.
                                            If CObj(Application.OpenForms(j)).SlaveForm = False Then
                                                boyFindF_Main_Ribb = True
                                            End If
                                        End If
                                        Application.OpenForms(j).Dispose()
                                        arrMDI.Remove(arrMDI.Item(i))
                                    End If
                                End If
                            Next

                            'dispose all open F_MdiArbeitsbereich
                            If boyFindF_Main_Ribb = True Then
                                ' Close rather than Dispose, so these forms go through their
                                ' normal closing events.
                                For j = Application.OpenForms.Count - 1 To 0 Step -1
                                    If Application.OpenForms(j).Name = "F_MdiArbeitsbereich" Then
                                        Application.OpenForms(j).Close()
                                    End If
                                Next
                            End If

                        End If
                    End If
                ElseIf arrMDI.Item(i)(0).handle = handle Then
                    ' Slot 0 holds a form object here, and its handle is read through late
                    ' binding.
                    Dim intIndx As Integer = -1
                    'F_Main_Ribb suchen, ob Dialog vor Aufruf geöffnet war
                    For k As Integer = 0 To Application.OpenForms.Count - 1
                        If Application.OpenForms(k).Name = arrMDI.Item(i)(3) Then
                            intIndx = k
                        ElseIf intIndx = -1 And Application.OpenForms(k).Name = "F_Main_Ribb" Then
                            intIndx = k
                        End If
                    Next

                    If bolRefresh And intIndx <> -1 Then
                        arrMDI.Item(i)(1) = ""
                        arrMDI.Item(i)(2) = SelID

                        Application.OpenForms(intIndx).BringToFront()
                        Application.OpenForms(intIndx).Activate()
                    Else
                        ' Exit Sub ends the whole pass, so parked entries at lower indices stay
                        ' until the next call.
                        arrMDI.Item(i)(0).dispose()
                        arrMDI.Item(i)(0) = Nothing
                        arrMDI.Remove(arrMDI.Item(i))
                        Exit Sub
                    End If
                End If
            Next
        Else 'WINFORSTPRO ng
            ' With bolRefresh False every match below is disposed, never parked.
            bolRefresh = False

            ' Any exception silently ends the pass and leaves the remaining entries untouched.
            Try
                For i = arrMDI.Count - 1 To 0 Step -1
                    If arrMDI.Item(i)(1) = "" Then
                        For j = Application.OpenForms.Count - 1 To 0 Step -1
                            If Application.OpenForms(j).Handle = arrMDI.Item(i)(0) Then
                                ' Disposes through the stored slot rather than through the open
                                ' form found.
                                arrMDI.Item(i)(0).dispose()
                            End If
                        Next
                        arrMDI.Item(i)(0) = Nothing
                        arrMDI.Remove(arrMDI.Item(i))

                    ElseIf arrMDI.Item(i)(0).GetType().Name = "IntPtr" Then
                        If arrMDI.Item(i)(0) = handle Then
                            Dim intIndx As Integer = -1
                            'F_Main_Ribb suchen, ob Dialog vor Aufruf geöffnet war
                            For k As Integer = 0 To Application.OpenForms.Count - 1
                                If Application.OpenForms(k).Name = arrMDI.Item(i)(3) Then
                                    intIndx = k
                                ElseIf intIndx = -1 And Application.OpenForms(k).Name = "F_Main_Ribb" Then
                                    intIndx = k
                                End If
                            Next

                            If bolRefresh And intIndx <> -1 Then
                                arrMDI.Item(i)(1) = ""
                                arrMDI.Item(i)(2) = SelID

                                Application.OpenForms(intIndx).BringToFront()
                                Application.OpenForms(intIndx).Activate()
                            Else
                                Dim boyFindF_Main_Ribb As Boolean = False
                                For j = Application.OpenForms.Count - 1 To 0 Step -1
                                    If Application.OpenForms(j).Name <> "WaitForm" Then
                                        If Application.OpenForms(j).Handle = handle Then
                                            ' This path has no SlaveForm check: disposing any
                                            ' F_Main_Ribb with this handle closes the workspace
                                            ' forms.
                                            If Application.OpenForms(j).Name = "F_Main_Ribb" Then
                                                boyFindF_Main_Ribb = True
                                            End If

                                            Application.OpenForms(j).Dispose()
                                            arrMDI.Remove(arrMDI.Item(i))
                                        End If
                                    End If
                                Next

                                'dispose all open F_MdiArbeitsbereich
                                If boyFindF_Main_Ribb = True Then
                                    For j = Application.OpenForms.Count - 1 To 0 Step -1
                                        If Application.OpenForms(j).Name = "F_MdiArbeitsbereich" Then
                                            Application.OpenForms(j).Close()
                                        End If
                                    Next
                                End If

                            End If
                        End If

                    ElseIf arrMDI.Item(i)(0).handle = handle Then
                        Dim intIndx As Integer = -1
                        'F_Main_Ribb suchen, ob Dialog vor Aufruf geöffnet war
                        For k As Integer = 0 To Application.OpenForms.Count - 1
                            If Application.OpenForms(k).Name = arrMDI.Item(i)(3) Then
                                intIndx = k
                            ElseIf intIndx = -1 And Application.OpenForms(k).Name = "F_Main_Ribb" Then
                                intIndx = k
                            End If
                        Next

                        If bolRefresh And intIndx <> -1 Then
                            arrMDI.Item(i)(1) = ""
                            arrMDI.Item(i)(2) = SelID

                            Application.OpenForms(intIndx).BringToFront()
                            Application.OpenForms(intIndx).Activate()
                        Else
                            arrMDI.Item(i)(0).dispose()
                            arrMDI.Item(i)(0) = Nothing
                            arrMDI.Remove(arrMDI.Item(i))
                            ' Exit For has the same effect as Exit Sub in the first path, since
                            ' nothing follows the loop.
                            Exit For
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns True and sets o to the existing form when a visible entry matches both key and
    ''' SelID. Before that, every parked entry passed in the backward scan is disposed and removed.
    ''' Matching entries whose form is hidden are disposed and removed, and the search continues.
    ''' </summary>
    Public Shared Function MDIFormOpen(ByVal KeyOfForm As String, ByVal SelID As Integer, ByRef o As Object) As Boolean
        Dim tmpBolIsOpen As Boolean = False
        'Protokoll's löschen
        For i As Integer = arrMDI.Count - 1 To 0 Step -1
            If arrMDI.Item(i)(1) = "" Then
                'remove all open protocols
                For j As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                    If Application.OpenForms(j).Handle = arrMDI.Item(i)(0) Then
                        Application.OpenForms(j).Dispose()
                    End If
                Next
                arrMDI.Item(i)(0) = Nothing
                arrMDI.Remove(arrMDI.Item(i))
            ElseIf arrMDI.Item(i)(1) = KeyOfForm AndAlso arrMDI.Item(i)(2) = SelID Then
                If arrMDI.Item(i)(0).GetType().Name = "IntPtr" Then
                    ' A visible form is restored from minimized and returned at once. Lower-index
                    ' parked entries are then left for a later call.
                    For z As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                        If Application.OpenForms(z).Name <> "WaitForm" Then
                            If Application.OpenForms(z).Handle = arrMDI.Item(i)(0) Then
                                Application.OpenForms(z).BringToFront()
                                If Application.OpenForms(z).Visible = True Then
                                    If Application.OpenForms(z).WindowState = FormWindowState.Minimized Then Application.OpenForms(z).WindowState = FormWindowState.Normal
                                    o = Application.OpenForms(z)
                                    tmpBolIsOpen = True
                                    Return tmpBolIsOpen
                                Else
                                    Application.OpenForms(z).Dispose()
                                    arrMDI.Remove(arrMDI.Item(i))
                                    ' Exit For leaves only the form scan; the outer entry loop
                                    ' goes on.
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                Else
                    ' The form is brought forward before its visibility is checked, and a
                    ' minimized form is not restored on this path.
                    arrMDI.Item(i)(0).BringToFront()
                    If arrMDI.Item(i)(0).visible Then
                        o = arrMDI.Item(i)(0)
                        tmpBolIsOpen = True
                        Exit For
                    Else
                        arrMDI.Item(i)(0).dispose()
                        arrMDI.Item(i)(0) = Nothing
                        arrMDI.Remove(arrMDI.Item(i))
                    End If
                End If
            End If
        Next
        MDIFormOpen = tmpBolIsOpen
    End Function

    ''' <summary>
    ''' Looks up without purging or removing anything. Each match overwrites tmpObject, so the
    ''' lowest-index match that resolves wins: with matches at entries 0 and 3, entry 0's form is
    ''' returned. A handle with no open form leaves the earlier result, and Nothing comes back when
    ''' nothing matches.
    ''' </summary>
    Public Shared Function MDIFormGet(ByVal KeyOfForm As String, ByVal SelID As Integer) As Object
        Dim tmpObject As Object = Nothing
        For i As Integer = arrMDI.Count - 1 To 0 Step -1
            If arrMDI.Item(i)(1) = KeyOfForm AndAlso arrMDI.Item(i)(2) = SelID Then
                If arrMDI.Item(i)(0).GetType().Name = "IntPtr" Then
                    For z As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                        If Application.OpenForms(z).Name <> "WaitForm" Then
                            If Application.OpenForms(z).Name <> "F_Splash" Then
                                If Application.OpenForms(z).Name <> "DemoWaitForm" Then
                                    If Application.OpenForms(z).Handle = arrMDI.Item(i)(0) Then
                                        tmpObject = Application.OpenForms(z)
                                    End If
                                End If
                            End If
                        End If
                    Next
                Else
                    tmpObject = arrMDI.Item(i)(0)
                End If
            End If
        Next
        MDIFormGet = tmpObject
    End Function

    ''' <summary>
    ''' Handles only parked entries (key "") whose slot 3 equals FormName. It disposes their form,
    ''' reports the stored SelID as a string, and returns True if any such entry existed. SelID
    ''' starts as "", and each later match that sets it overwrites it.
    ''' </summary>
    Public Shared Function MDICloseWithChange(ByVal FormName As String, ByRef SelID As String) As Boolean
        Dim tmpBoly As Boolean = False
        SelID = ""
        If Not Application.ProductName.Equals("WINFORSTPRO NG PHA", StringComparison.CurrentCultureIgnoreCase) Then
            For i As Integer = arrMDI.Count - 1 To 0 Step -1
                If arrMDI.Item(i)(1) = "" AndAlso FormName = arrMDI.Item(i)(3) Then
                    tmpBoly = True
                    If arrMDI.Item(i)(0).GetType().Name = "IntPtr" Then
                        'remove all open forms
                        For Y As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                            If Application.OpenForms(Y).Name <> "WaitForm" Then
                                If Application.OpenForms(Y).Handle = arrMDI.Item(i)(0) Then
                                    SelID = arrMDI.Item(i)(2)
                                    ' While Dispose runs, the entry no longer has key "", so any
                                    ' pass over arrMDI triggered during disposal will not take it
                                    ' for a parked entry.
                                    arrMDI.Item(i)(1) = "Disposing"
                                    Application.OpenForms(Y).Dispose()
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        ' A cleared slot has no form left to dispose, so the reported ID is "".
                        If IsNothing(arrMDI.Item(i)(0)) Then
                            SelID = ""
                        Else
                            SelID = arrMDI.Item(i)(2)
                            arrMDI.Item(i)(0).dispose()
                            arrMDI.Item(i)(0) = Nothing
                        End If
                    End If
                    ' The entry is removed even when no open form carried its handle.
                    arrMDI.Remove(arrMDI.Item(i))
                End If
            Next


        Else
            'F_Main_Ribb WinforstPro ng
            Try
                ' Same as above, minus the "Disposing" marker, inside a Try that ends the pass on
                ' any exception.
                For i As Integer = arrMDI.Count - 1 To 0 Step -1
                    If arrMDI.Item(i)(1) = "" AndAlso FormName = arrMDI.Item(i)(3) Then
                        tmpBoly = True
                        If arrMDI.Item(i)(0).GetType().Name = "IntPtr" Then
                            'remove all open forms
                            For Y As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                If Application.OpenForms(Y).Name <> "WaitForm" Then
                                    If Application.OpenForms(Y).Handle = arrMDI.Item(i)(0) Then
                                        SelID = arrMDI.Item(i)(2)
                                        Application.OpenForms(Y).Dispose()
                                        Exit For
                                    End If
                                End If
                            Next
                        Else
                            If IsNothing(arrMDI.Item(i)(0)) Then
                                SelID = ""
                            Else
                                SelID = arrMDI.Item(i)(2)
                                arrMDI.Item(i)(0).dispose()
                                arrMDI.Item(i)(0) = Nothing
                            End If
                        End If
                        arrMDI.Remove(arrMDI.Item(i))
                    End If
                Next
            Catch ex As Exception
            End Try
        End If

        MDICloseWithChange = tmpBoly
    End Function

End Class
