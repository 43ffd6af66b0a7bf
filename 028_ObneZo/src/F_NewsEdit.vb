' A ribbon form whose constructor loads a read-only string collection through C_Loc.LoadColString
' before designer setup runs, and whose Dispose releases the designer's component container before
' the base form cleans up.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports ObneZo.DataBaseNG
Imports ObneZo.DataBaseNG.TNews
Imports ObneZo.DataBaseNG.TMedien
Imports ObneZo.DataBaseNG.TBranchen
Imports ObneZo.DataBaseNG.TMDvorgabe
Imports ObneZo.DataBaseNG.TNewsKat
Imports ObneZo.DataBaseNG.TNewsStatus
Imports ObneZo.DataBaseNG.TNewsArt
Imports ObneZo.DataBaseNG.TMedtyp
Imports ObneZo.DataBaseNG.Data_Filial
Imports ObneZo.DataBaseNG.TSetType
Imports ObneZo.DataBaseNG.TAdrCat
Imports ObneZo.DataBaseNG.TArtPrint
Imports ObneZo.DataBaseNG.TArtTz
Imports ObneZo.DataBaseNG.TBeitrArt
Imports ObneZo.DataBaseNG.TMedForm
Imports ObneZo.DataBaseNG.TMedLaender
Imports ObneZo.DataBaseNG.TMedRessort
Imports ObneZo.DataBaseNG.TPrioritaet
Imports ObneZo.DataBaseNG.TTonality
Imports ObneZo.DataBaseNG.TAufmArt
Imports JaldeRio.C_GL
Imports CalbeTra
Imports MidetorLocCore

Partial Public Class F_NewsEdit
Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Private bolChange As Boolean = False
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' Starts at -1 instead of the Integer default of 0.
    ''' </summary>
    Private IdTNewsKatUpdate As Integer = -1
    ''' <summary>
    ''' ReadOnly, so only the constructor can assign it, and the form keeps that one collection for
    ''' its lifetime.
    ''' </summary>
    Private ReadOnly ColString As Collection


    Public Sub New()
        ' Assigned before InitializeComponent, so the collection already exists while designer
        ' setup runs.
        ColString = C_Loc.LoadColString(1, "4233", "")
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips Dispose when components is Nothing, and when disposing is False only the
        ' base class cleans up.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Reached whatever disposing is.
        MyBase.Dispose(disposing)
    End Sub

End Class
