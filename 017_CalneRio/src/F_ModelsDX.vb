' Holds the state of one form instance: private fields that start at their declared values or the
' type's default, and a constructor that only builds the form's components.
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.IO
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Columns
Imports LanreTo.NGgen.GF_Objects
Imports DevExpress.XtraBars.Ribbon

Partial Public Class F_ModelsDX

    'std variables
    Private strRelation As String
    Private strModels As String
    Private IdSelected As Integer         'Id selected Node 
    Private ioStream As IO.Stream
    Private ioStream2 As IO.Stream
    Private bolLoad As Boolean
    Private strACL As String = ""
    Private istGlobalModel As Boolean
    Private istSublevelesModel As Boolean

    Private istSpeichernModelle As Boolean
    Private ColString As Collection
    Private ColString2 As Collection
    ''' <summary>
    ''' Every new instance starts with the table name MODELS.
    ''' </summary>
    Private strTable As String = "MODELS"
    Private IdModelView As Integer
    Private IdModelSelected As Integer           'ID selected Node 
    Private istKombiModel As Boolean            'Kombi Models
    Private strKuUidModels As String = ""
    ''' <summary>
    ''' Starts False, so a new instance counts as unchanged until other code sets it.
    ''' </summary>
    Private bolChange As Boolean = False        'Model changed
    Private bolModelSaved As Boolean = False

    ''' <summary>
    ''' InitializeComponent creates the form's controls, so it runs before anything else can use
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
