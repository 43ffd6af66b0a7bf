' Holds the state of one import run: a DataSet and file name set through write-only properties, a
' field-mapping table and a model header id. The constructor resolves that id from a standard
' model query chosen by import type when -1 is passed. SetAuftragUpd decides once per instance
' whether existing orders are updated, asking the user only when the mapping contains
' ID_AUFTRAG_KOPF. The decision is then read or overridden through bolAuftragUpd.
Imports MidetorAI

Imports DorlaVex.C_Data
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports ValvaLia
Imports System.ComponentModel
Imports ObraBex
Imports System.Reflection.Emit
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraPrint.Native
Imports DevExpress.XtraSplashScreen
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports GalleZa
Imports CalneRio
Partial Public Class C_Imp
    Dim dtFeld As DataTable
    Dim dsXML As DataSet
    Dim strFileName As String

    Private ReadOnly ImportTyp As String
    Private dtReltable As DataTable
    Private alSQL As New ArrayList
    Private ReadOnly alTbl As New ArrayList     'Liste der Tabellen bereits behandelt 
    Private arrTbl(,) As String

    Private _ID_T_HABART As Integer = 0
    Private _bolAuftragUpd As Boolean = False

    WriteOnly Property dsXML1 As DataSet
        Set(ByVal value As DataSet)
            dsXML = value
        End Set
    End Property
    WriteOnly Property FileName1 As String
        Set(ByVal value As String)
            strFileName = value
        End Set
    End Property
    ReadOnly Property ID_T_HABART() As Integer
        Get
            Return _ID_T_HABART
        End Get
    End Property
    Public ID_KOPF_MODELS As Integer = 0
    Sub New(ByVal pImportTyp As String, ByVal pIdKopfModels As Integer)
        ImportTyp = pImportTyp
        ' Bounds 0..2 and 0..0 give three rows of one column to start with.
        ReDim arrTbl(2, 0)
        ID_KOPF_MODELS = pIdKopfModels

        ' -1 asks for the default model of the import type instead of a given id.
        If pIdKopfModels = -1 Then
            Dim strSQL = ""
            Select Case ImportTyp
                Case "IMPORTFHP"
                    strSQL = C_Uni.StandardModel("IMP_KOPF_IMPORTFHP")
                Case "IMPORTWFP"
                    strSQL = C_Uni.StandardModel("IMP_KOPF_IMPORTWFP")
                Case "IMPORTNG"
                    strSQL = C_Uni.StandardModel("IMP_KOPF_IMPORTNGDATEI")
            End Select

            ' An import type other than the three listed leaves the query empty, so ID_KOPF_MODELS
            ' stays -1.
            If strSQL <> "" Then
                Dim dtTemp = Table(strSQL)
                If dtTemp.Rows.Count > 0 Then
                    ' The id is the first column of the first returned row; an empty result falls
                    ' back to 0.
                    ID_KOPF_MODELS = CInt(dtTemp.Rows(0).Item(0))
                Else
                    ID_KOPF_MODELS = 0
                End If
                dtTemp = Nothing
            End If

        End If
    End Sub
    Dim bolQuest As Boolean = False
    Sub SetAuftragUpd(ByRef Meform As Object)
        ' Once set, later calls return at once and keep the first decision, even when given
        ' another form.
        If bolQuest Then
            Exit Sub
        End If
        bolQuest = True
        _bolAuftragUpd = False
        ' Without a form there is no one to ask, so updating is assumed.
        If Meform Is Nothing Then
            _bolAuftragUpd = True
        Else
            ' Any other import type leaves the flag False.
            Select Case ImportTyp
                Case "IMPORTWFP", "IMPORTNG", "IMPORTFHP"
                    ' dtFeld must already hold the mapping rows, as it is read here without a
                    ' check.
                    For i = 0 To dtFeld.Rows.Count - 1
                        If dtFeld.Rows(i)("FIELD_MIDETOR").ToString = "ID_AUFTRAG_KOPF" Then
                            Dim bolAsked As Boolean = False
                            Try
                                SplashScreenManager.CloseForm()
                                _bolAuftragUpd = Meldung("SI-HE-18", ucMssgBoxTyp.YesNo, "", "") = vbYes
                                bolAsked = True

                                ' The wait form is reopened over Meform after the answer, so
                                ' Meform must be a Form.
                                SplashScreenManager.ShowForm(CType(Meform, Form), GetType(WaitForm), True, True, False)
                            Catch ex As Exception
                                ' If the wait form cannot be closed or reopened, the question is
                                ' still asked, but only once.
                                If Not bolAsked Then
                                    _bolAuftragUpd = Meldung("SI-HE-18", ucMssgBoxTyp.YesNo, "", "") = vbYes
                                End If
                            End Try
                            ' Only the first matching mapping row triggers the question.
                            Exit For
                        End If
                    Next
            End Select

        End If
    End Sub
    Property bolAuftragUpd As Boolean
        Get
            Return _bolAuftragUpd
        End Get
        Set(value As Boolean)
            _bolAuftragUpd = value
        End Set
    End Property

End Class
