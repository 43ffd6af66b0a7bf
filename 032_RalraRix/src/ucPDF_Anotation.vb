' A user control that lists a PDF document's markup annotations in a tree grouped by page, shows
' the focused annotation's properties in a property grid, and reports selections and edits to its
' host through events. UpdateTreeList rebuilds the flat list of TreeListItem rows under a progress
' splash form that the user can cancel. The code reads an annotation's page from the focused
' node's parent Id, so it relies on annotation rows being nested under page rows. Focus changes
' fill the grid and raise SelectAnnotation. Grid edits raise SaveMark and then refocus the edited
' annotation through SetFocusTreelist.
Imports DevExpress.Pdf
Imports DevExpress.Pdf.ContentGeneration
Imports System.ComponentModel
Imports DevExpress.XtraSplashScreen
Imports System.Runtime.InteropServices
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraVerticalGrid.Events

Public Class ucPDF_Anotation

    ''' <summary>
    ''' Grid edits raise this with bolNew set to False, passing the annotation's page and the edited
    ''' data.
    ''' </summary>
    Public Delegate Sub dSaveMark(ByVal bolNew As Boolean, ByVal pageNumber As Integer, ByVal Annotation As PdfTextMarkupAnnotationData)
    Public Delegate Sub dSelectAnnotation(ByVal topLeft As PdfDocumentPosition, ByVal bottomRight As PdfDocumentPosition)

    Public Event SelectAnnotation As dSelectAnnotation
    Public Event SaveMark As dSaveMark

    ''' <summary>
    ''' Filled by UpdateTreeList just before it rebuilds, so the host can read which annotation was
    ''' focused; Nothing when no text markup annotation was focused.
    ''' </summary>
    Private ActualPos As TreeListItem = Nothing 'predchodzi pozicia

    Private _countOfAnnotation As Integer

    Public ReadOnly Property countOfAnnotation As Integer
        Get
            Return _countOfAnnotation
        End Get
    End Property

    ''' <summary>
    ''' Name of the TreeListItem property that node values are read by; renaming that property
    ''' breaks every lookup here.
    ''' </summary>
    Private Const annotationDataPropertyName As String = "AnnotationData"
    ''' <summary>
    ''' Reset at the start of each scan and checked before each page; set by
    ''' CancelAnnotationsRetrieving.
    ''' </summary>
    Private cancelAnnotationsRetrieving_Renamed As Boolean


    Private DokProc As ucPDF.dokProcessor

    ''' <summary>
    ''' Registers the type converters once per type, before first use, so the property grid can show
    ''' and edit PdfRectangle and PdfRGBColor values.
    ''' </summary>
    Shared Sub New()
        TypeDescriptor.AddAttributes(GetType(PdfRectangle), New Attribute() {New TypeConverterAttribute(GetType(PdfRectangleTypeConverter))})
        TypeDescriptor.AddAttributes(GetType(PdfRGBColor), New Attribute() {New TypeConverterAttribute(GetType(PdfRGBColorTypeConverter))})
    End Sub

    Sub New()
        Me.InitializeComponent()
    End Sub

    Sub Run(ByRef pDokProcesorByRef As ucPDF.dokProcessor)
        DokProc = pDokProcesorByRef

    End Sub


    ''' <summary>
    ''' Pages are numbered from 1, so 0 means there is no stored position.
    ''' </summary>
    Public ReadOnly Property ActualPos_PageNummer As Integer
        Get
            If ActualPos Is Nothing Then Return 0 Else Return ActualPos.PageNumber
        End Get
    End Property

    Public ReadOnly Property ActualPos_Bounds As PdfRectangle
        Get
            If ActualPos Is Nothing Then Return Nothing Else Return ActualPos.AnnotationData.Bounds
        End Get
    End Property
    ''' <summary>
    ''' One tree row: either a page row (no annotation data, Id equals the page number) or an
    ''' annotation row with its page and data.
    ''' </summary>
    Private Class TreeListItem
        Private ReadOnly pageNumber_Renamed As Integer
        Private ReadOnly annotationData_Renamed As PdfMarkupAnnotationData

        Public id_Renamed As Integer
        Public ReadOnly Property Id As Integer
            Get
                Return id_Renamed
            End Get
        End Property

        Public ReadOnly Property PageNumber As Integer
            Get
                Return pageNumber_Renamed
            End Get
        End Property

        Public ReadOnly Property AnnotationData As PdfMarkupAnnotationData
            Get
                Return annotationData_Renamed
            End Get
        End Property

        ''' <summary>
        ''' Falls back through Name, Subject, Contents and Author, then to rounded bounds, e.g. "X =
        ''' 72, Y = 700, Width = 100, Height = 12".
        ''' </summary>
        Public ReadOnly Property Title As String
            Get
                If annotationData_Renamed Is Nothing Then Return "Page " & id_Renamed


                If Not String.IsNullOrEmpty(annotationData_Renamed.Name) Then Return annotationData_Renamed.Name
                If Not String.IsNullOrEmpty(annotationData_Renamed.Subject) Then Return annotationData_Renamed.Subject
                If Not String.IsNullOrEmpty(annotationData_Renamed.Contents) Then Return annotationData_Renamed.Contents
                If Not String.IsNullOrEmpty(annotationData_Renamed.Author) Then Return annotationData_Renamed.Author
                Return String.Format("X = {0:0}, Y = {1:0}, Width = {2:0}, Height = {3:0}", annotationData_Renamed.Bounds.Left, annotationData_Renamed.Bounds.Top, annotationData_Renamed.Bounds.Width, annotationData_Renamed.Bounds.Height)
            End Get
        End Property

        ''' <summary>
        ''' Page row: PageNumber stays 0 and the page is carried only in Id.
        ''' </summary>
        Public Sub New(ByVal pPgNumber As Integer)
            id_Renamed = pPgNumber
        End Sub

        Public Sub New(ByVal pId As Integer, ByVal pPgNumber As Integer, ByVal pAnnotationData As PdfMarkupAnnotationData)
            id_Renamed = pId
            pageNumber_Renamed = pPgNumber
            annotationData_Renamed = pAnnotationData
        End Sub
    End Class

    Public Sub CancelAnnotationsRetrieving()
        cancelAnnotationsRetrieving_Renamed = True
    End Sub


    ''' <summary>
    ''' Only text markup annotations raise SelectAnnotation; TryCast yields Nothing for page rows
    ''' and other markup types, so nothing is raised for them.
    ''' </summary>
    Private Sub UpdateSelectedAnnotation()

        Dim focusedNode As TreeListNode = treeList.FocusedNode
        If focusedNode Is Nothing Then Return
        Dim annotationData As PdfTextMarkupAnnotationData = TryCast(focusedNode(annotationDataPropertyName), PdfTextMarkupAnnotationData)

        If annotationData IsNot Nothing Then

            Dim pPgNumber As Integer = Fix(focusedNode.ParentNode("Id"))

            Dim bottomRight As New PdfDocumentPosition(pPgNumber, annotationData.Bounds.BottomRight)
            Dim topLeft As New PdfDocumentPosition(pPgNumber, annotationData.Bounds.TopLeft)

            RaiseEvent SelectAnnotation(topLeft, bottomRight)
        End If
    End Sub
    ''' <summary>
    ''' Records the focused annotation, clears the tree, scans every page for markup annotations
    ''' with progress reporting, then binds and expands the new rows unless cancelled.
    ''' </summary>
    Public Sub UpdateTreeList(ByRef pDocumentProcessor As PdfDocumentProcessor)

        ' Cleared first so a stale position is not reported when nothing suitable is focused.
        ActualPos = Nothing
        Dim focusedNode As TreeListNode
        If treeList.FocusedNode IsNot Nothing Then


            focusedNode = treeList.FocusedNode
            If focusedNode Is Nothing Then Exit Sub
            Dim annotationData1 As PdfTextMarkupAnnotationData = TryCast(focusedNode(annotationDataPropertyName), PdfTextMarkupAnnotationData)


            If annotationData1 IsNot Nothing Then

                Dim pPgNumber As Integer

                pPgNumber = Fix(focusedNode.ParentNode("Id"))

                ' Id 0 is enough here because only PageNumber and AnnotationData are read back.
                ActualPos = New TreeListItem(0, pPgNumber, annotationData1)
            End If

        End If


        ' Counts only this scan; after a cancel it holds the annotations found on the pages
        ' already scanned.
        _countOfAnnotation = 0

        Try
            treeList.DataSource = Nothing
            SplashScreenManager.ShowForm(Me, GetType(PdfProgressForm), True, True)
            SplashScreenManager.Default.SetWaitFormCaption("Retrieving annotations...")
            Dim pageCount As Integer = pDocumentProcessor.Document.Pages.Count
            Dim items As List(Of TreeListItem) = New List(Of TreeListItem)()
            ' Annotation ids start past the highest page number so they never equal a page row's
            ' Id; with 3 pages, annotations get 4, 5, 6 and so on.
            Dim id As Integer = pageCount + 1
            cancelAnnotationsRetrieving_Renamed = False
            For pageIndex As Integer = 1 To pageCount
                If cancelAnnotationsRetrieving_Renamed Then Exit For
                Dim annotationData As IList(Of PdfMarkupAnnotationData) = pDocumentProcessor.GetMarkupAnnotationData(pageIndex)
                ' Pages without annotations get no page row at all.
                If annotationData.Count > 0 Then
                    items.Add(New TreeListItem(pageIndex))
                    For Each annotation As PdfMarkupAnnotationData In annotationData
                        items.Add(New TreeListItem(id, pageIndex, annotation))
                        id += 1
                        _countOfAnnotation += 1
                    Next annotation
                End If

                ' Progress percent, e.g. page 2 of 8 gives 25.
                SplashScreenManager.Default.SendCommand(PDFEdit.WaitFormCommand.CmdId, CInt(100.0R * pageIndex / pageCount))
                SplashScreenManager.Default.SendCommand(PDFEdit.WaitFormCommand.CancelId, Me)
            Next pageIndex

            ' On cancel the tree stays empty because DataSource was cleared above.
            If Not cancelAnnotationsRetrieving_Renamed Then
                treeList.DataSource = items
                treeList.ExpandAll()
            End If
        Finally
            ' Runs even when a page read throws, so the splash form never stays open.
            SplashScreenManager.CloseForm()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes nothing itself: returns the focused text markup annotation, or Nothing, and writes
    ''' its page into pPgNumberByRef. For a page row, which has no parent, it returns Nothing and
    ''' leaves the argument unchanged.
    ''' </summary>
    Public Function DeleteAnnotation1(ByRef pPgNumberByRef As Integer) As PdfTextMarkupAnnotationData
        Dim annotation As PdfTextMarkupAnnotationData = Nothing

        Dim focusedNode As TreeListNode = treeList.FocusedNode
        If focusedNode IsNot Nothing AndAlso focusedNode.ParentNode IsNot Nothing Then

            annotation = TryCast(focusedNode(annotationDataPropertyName), PdfTextMarkupAnnotationData)

            pPgNumberByRef = Fix(focusedNode.ParentNode("Id"))

        End If
        Return annotation
    End Function

    Private Sub OnFocusedNodeChanged(ByVal sender As Object, ByVal e As FocusedNodeChangedEventArgs) Handles treeList.FocusedNodeChanged
        If e.Node IsNot Nothing Then
            ' A page row or a non-text-markup annotation leaves the grid empty.
            propertyGridControl.SelectedObject = TryCast(e.Node(annotationDataPropertyName), PdfTextMarkupAnnotationData)
            UpdateSelectedAnnotation()
        Else
            propertyGridControl.SelectedObject = Nothing
        End If
    End Sub

    Private Sub OnCellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles propertyGridControl.CellValueChanged

        Dim pgNumber As Integer = 0

        Dim focusedNode As TreeListNode = treeList.FocusedNode
        If focusedNode Is Nothing Then Exit Sub
        Dim annotationData1 As PdfTextMarkupAnnotationData = TryCast(focusedNode(annotationDataPropertyName), PdfTextMarkupAnnotationData)
        pgNumber = Fix(focusedNode.ParentNode("Id"))

        ' Every committed cell edit is reported as an update, not a new mark.
        RaiseEvent SaveMark(False, pgNumber, annotationData1)


        ' Refocuses by bounds so that, if the SaveMark handler rebuilt the tree, focus returns to
        ' an annotation with the same rectangle.
        SetFocusTreelist(pgNumber, annotationData1.Bounds)
    End Sub

    ''' <summary>
    ''' Finds the page row whose Id equals pPgNumber. With no bounds it focuses that page's last
    ''' annotation; otherwise it focuses the annotation whose bounds are equal, with the last match
    ''' winning on duplicates. Focus is unchanged if no page row matches.
    ''' </summary>
    Public Sub SetFocusTreelist(ByVal pPgNumber As Integer, ByVal pBounds As PdfRectangle)

        For j = 0 To treeList.Nodes.Count - 1
            ' Late-bound comparison of the node value with the page number; annotation rows never
            ' match because their ids lie above every page number.
            If treeList.Nodes(j)("Id") = pPgNumber Then

                If pBounds Is Nothing Then
                    'posledni anotace
                    treeList.FocusedNode = treeList.Nodes(j).Nodes(treeList.Nodes(j).Nodes.Count - 1)
                Else
                    For i = 0 To treeList.Nodes(j).Nodes.Count - 1
                        If treeList.Nodes(j).Nodes(i)(annotationDataPropertyName).Bounds.Equals(pBounds) Then
                            treeList.FocusedNode = treeList.Nodes(j).Nodes(i)
                        End If
                    Next
                End If


            End If
        Next
    End Sub

End Class
