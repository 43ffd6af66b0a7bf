' Carries the values handed to a form action: a header ID as a string, a tag and an optional
' DevExpress grid view. Values are built through the constructor or through the two FillParamters
' factories.
Imports DevExpress.XtraGrid.Views.Grid

Public Structure FormActionParameter
    Public IDs_Kopf As String
    Public Grid As GridView    ' wird als eine Art Methodenbausatz für FromAfterInit verwendet.
    Public Tag As String

    Public Sub New(_pIdsKopf As String)

        IDs_Kopf = _pIdsKopf
        Tag = ""
        Grid = Nothing

    End Sub

    Public Shared Function FillParamters(_pTag As String, _pIdsKopf As String) As FormActionParameter

        Dim formParam As New FormActionParameter(_pIdsKopf) With {
                .Tag = _pTag
            }

        Return formParam
    End Function

    ''' <summary>
    ''' Works like the two-argument overload but also sets Grid; the shorter overload leaves Grid as
    ''' Nothing.
    ''' </summary>
    Public Shared Function FillParamters(_pTag As String, _pIdsKopf As String, _pGrid As GridView) As FormActionParameter

        Dim formParam As New FormActionParameter(_pIdsKopf) With {
                .Tag = _pTag,
                .Grid = _pGrid
            }

        Return formParam
    End Function
End Structure
