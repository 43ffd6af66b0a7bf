Imports System.Windows.Forms
Imports LanviVo
Imports CalbeTra

''' <summary>
''' Opens the AI assistant from any form after checking rights and the disclaimer.
''' </summary>
Public Class C_AI_Launcher

    ''' <summary>Registriert die Launcher-Methode im CalneRio (aufgerufen von C_Actions beim Start).</summary>
    Public Shared Sub Register()
        ' A repeated call replaces the delegate. The address search registers itself
        ' alongside.
        CalneRio.C_FormAction.AIAssistantLauncher = AddressOf RunFromAnywhere
        C_AI_AdrSearch.Register()
    End Sub

    ''' <summary>
    ''' Entry-Point via CalneRio.C_FormAction.AIAssistantLauncher.
    ''' Ermittelt die aktuelle Modulebene aus dem Caller-Formulartyp
    ''' (dynamic binding → CurrentNodeTag/CurrentFormName werden im ContextProvider gesetzt).
    ''' </summary>
    Public Shared Sub RunFromAnywhere(pSourceForm As Object)
        ' A hidden node does nothing silently; a read-only node only shows a message.
        If C_Rights.IsNodeVisible("HIZ_AI") Then
            If C_Rights.IsNodeReadOnly("HIZ_AI") Then
                C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Else
                If C_AI.ShowDisclaimerMesagebox() Then

                    ' Kontext-Insel ermitteln und im ContextProvider speichern (dynamic ContextProvider → kein direkter Zugriff auf C_MainAppl)
                    Try
                        ' With Nothing as source, the previous context stays. If no module
                        ' matches, only CurrentFormName changes and the old node tag remains.
                        If pSourceForm IsNot Nothing Then
                            Dim lFormName = pSourceForm.GetType().Name
                            C_AI_ContextProvider.CurrentFormName = lFormName
                            Dim lTag = GetNodeTagForForm(lFormName)
                            If lTag <> "" Then C_AI_ContextProvider.CurrentNodeTag = lTag
                        End If
                    Catch
                    End Try

                    ' Can be Nothing when no F_Main_Ribb is open. The snapshot is then
                    ' skipped, and the assistant receives Nothing.
                    Dim lMainForm As Form = FindMainRibbon()

                    ' Frisches Navigations-Snapshot erfassen (Insel + letzter Node + offene Forms).
                    ' Dadurch überleben wir auch Editier-Forms wie Auftrag_New, die H_ActForm
                    ' via GC kollabieren lassen.
                    Try
                        ' A snapshot failure does not stop the launch.
                        TryCast(lMainForm, F_Main_Ribb)?.EnsureAiNavigationSnapshot()
                    Catch
                    End Try

                    c_mdiRun.RunF_AIAssistant(lMainForm)

                End If
            End If
        End If
    End Sub

    ''' <summary>Sucht das F_Main_Ribb unter den offenen Formen.</summary>
    Private Shared Function FindMainRibbon() As Form
        For Each lForm As Form In Application.OpenForms
            If TypeOf lForm Is F_Main_Ribb Then Return lForm
        Next
        Return Nothing
    End Function

    ''' <summary>Sucht den NODE_TAG aus pModulList anhand des Formular-Namens.</summary>
    Private Shared Function GetNodeTagForForm(ByVal pFormName As String) As String
        Try
            For Each lItem As MyList In C_Module.getModuleList()
                ' The form type name is compared ignoring case, and the first matching module
                ' wins.
                If String.Equals(lItem.Name, pFormName, StringComparison.OrdinalIgnoreCase) Then
                    Return lItem.Tag
                End If
            Next
        Catch
        End Try
        ' Returns "" on no match or error; the caller then leaves the node tag unchanged.
        Return ""
    End Function

    ' Run-Methode wird nun von c_mdiRun.RunF_AIAssistant angeboten

End Class
