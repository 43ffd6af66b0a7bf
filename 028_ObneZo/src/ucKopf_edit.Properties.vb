Imports DevExpress.XtraBars.Ribbon.Customization
Imports CalbeTra
Imports JalviVia
Imports DevExpress.Utils
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports System.Collections.Concurrent
Imports DevExpress.XtraEditors
Imports System.Runtime.CompilerServices
Imports ObraBex
Imports System.Drawing
Imports ObneZo.MidetorLocCore

Partial Public Class ucKopf_edit
    Inherits ObneZo.BaseWizzardPage

#Region "Controls"

#End Region

#Region "Properties"

    Public ReadOnly Property IsGoNextStepWizard As Boolean
        Get
            Return bolGoNextStepWizard
        End Get
    End Property

    Public ReadOnly Property IsChanged As Boolean
        Get
            Return bolChange
        End Get
    End Property

    Public ReadOnly Property IsEditing As Boolean
        Get
            ' Editing is not tracked in a field. It is read from the close button, so any code
            ' that enables or disables bbiClose also changes the edit state callers see.
            Return Not bbiClose.Enabled
        End Get
    End Property

    Public ReadOnly Property IsWeiter As Boolean
        Get
            Return bolWeiter
        End Get
    End Property

    ''' <summary>
    ''' Gibt die Liste der ausgewählten ID der Rechnungen zurück
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property IDs As ArrayList
        Set(value As ArrayList)
            ' Keeps the caller's list instance rather than a copy, so later changes the caller
            ' makes to that list are seen here. Passing Nothing replaces the empty default list.
            alID = value
        End Set
    End Property

    ''' <summary>
    ''' Setzt das Storno
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property Storno As Boolean
        Set(value As Boolean)
            bolStorno = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until the statement is assigned, because the backing field has no
    ''' initializer.
    ''' </summary>
    Public ReadOnly Property UpdStornoRECH_KOPF As String
        Get
            Return _UpdStornoRECH_KOPF
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing until the statement is assigned, for the same reason as UpdStornoRECH_KOPF.
    ''' </summary>
    Public ReadOnly Property UpdStornoRECH_FREE As String
        Get
            Return _UpdStornoRECH_FREE
        End Get
    End Property

#End Region

#Region "Members"

    ''' <summary>
    ''' Starts False, so IsGoNextStepWizard reports that the wizard may not move on until this page
    ''' sets it.
    ''' </summary>
    Private bolGoNextStepWizard As Boolean = False

    ''' <summary>
    ''' Liste mit den ausgewählten Textvorlgane ID
    ''' </summary>
    Dim alID As New ArrayList

    ''' <summary>
    ''' hält das Update statement am Ende als String fest für die CrossBrowser um, das Storno hinzuzufügen
    ''' </summary>
    Dim _UpdStornoRECH_KOPF As String
    Dim _UpdStornoRECH_FREE As String

    ''' <summary>
    ''' Starts True so the first load can be told apart from later ones.
    ''' </summary>
    Private bolIsFirstLoad As Boolean = True

#End Region


#Region "Constructor"
    Public Sub New(pIsWizard As Boolean)
        ' Chaining to the parameterless constructor runs InitializeComponent and loads ColString
        ' before isWizard is set. The ReadOnly field can be assigned here only because this is a
        ' constructor.
        Call Me.New()
        Me.isWizard = pIsWizard
    End Sub
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "823, 824, 864, 1733, 3209, 3211,4675", "")
    End Sub


#End Region
End Class
