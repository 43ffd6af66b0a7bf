' Lists a PDF document's markup annotations in a tree grouped by page, shows the focused
' annotation in a property grid and reports selections and edits to the host through events.
' UpdateTreeList rebuilds the tree from a PdfDocumentProcessor. Before it does, it stores the
' focused annotation in ActualPos, so the host can read that annotation's page and bounds and
' later refocus it with SetFocusTreelist. Focus changes fill the property grid and raise
' SelectAnnotation. Property edits raise SaveMark and then refocus the edited annotation.
' CancelAnnotationsRetrieving stops a rebuild between pages and leaves the tree empty.
Imports DevExpress.Pdf
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms

Partial Public Class ucPDF_Anotation
    'Form

    Private DokProc As ValvaLia.ucPDF.dokProcessor
    ''' <summary>
    ''' Only stores the host's processor reference; nothing else happens here.
    ''' </summary>
    Public Sub Run(ByRef _DokProc As ValvaLia.ucPDF.dokProcessor)
        DokProc = _DokProc
    End Sub

    'Annotation
    Private ActualPos As TreeListItem = Nothing
    ''' <summary>
    ''' SelectAnnotation carries the two corners of an annotation's bounds. SaveMark's flag is
    ''' always False when this control raises it.
    ''' </summary>
    Public Delegate Sub dSelectAnnotation(ByVal topLeft As PdfDocumentPosition, ByVal bottomRight As PdfDocumentPosition)
    Public Delegate Sub dSaveMark(ByVal bolNew As Boolean, ByVal pageNumber As Integer, ByVal Annotation As PdfTextMarkupAnnotationData)
    Public Event SelectAnnotation As dSelectAnnotation
    Public Event SaveMark As dSaveMark

    'TreeLost
    Private _countOfAnnotation As Integer = 0
    ''' <summary>
    ''' Column name under which each node exposes TreeListItem.AnnotationData; it is used both to
    ''' read and to locate annotations on nodes.
    ''' </summary>
    Private Const annotationDataPropertyName As String = "AnnotationData"

    ''' <summary>
    ''' Registers the converters once per type through TypeDescriptor, so components that describe
    ''' properties through TypeDescriptor, such as the property grid, use them for PdfRectangle and
    ''' PdfRGBColor values.
    ''' </summary>
    Shared Sub New()
        TypeDescriptor.AddAttributes(GetType(PdfRectangle), New Attribute() {New TypeConverterAttribute(GetType(PdfRectangleTypeConverter))})
        TypeDescriptor.AddAttributes(GetType(PdfRGBColor), New Attribute() {New TypeConverterAttribute(GetType(PdfRGBColorTypeConverter))})
    End Sub

    #Region "Event"
    Public Sub UpdateTreeList(ByRef documentProcessor As PdfDocumentProcessor)
        ' Remember position of selected node. 
        ActualPos = Nothing

        ' The focused node must be captured before DataSource is cleared below, because that
        ' discards every node. Page nodes carry no annotation data, so focusing a page leaves
        ' ActualPos Nothing.
        If treeList.FocusedNode IsNot Nothing Then
            Dim EditItem As TreeListNode = treeList.FocusedNode
            Dim EditAnnotationData As PdfTextMarkupAnnotationData
            Dim EditPageNummber As Integer

            If EditItem IsNot Nothing Then
                EditAnnotationData = TryCast(EditItem(annotationDataPropertyName), PdfTextMarkupAnnotationData)
                If EditAnnotationData IsNot Nothing Then
                    ' A page node's Id equals its page number, so the parent's Id gives the page
                    ' of the annotation.
                    EditPageNummber = Fix(EditItem.ParentNode("Id"))
                    ActualPos = New TreeListItem(0, EditPageNummber, EditAnnotationData)
                End If
            End If
        End If

        ' Create tree list items for annotations and insert them in to items collection.
        _countOfAnnotation = 0
        ' Page items use their page number as Id (1..pageCount), and annotation items count up
        ' from pageCount+1, so the two ranges never collide. For example, with 3 pages the
        ' annotations get Ids 4, 5, 6, ...
        Try
            ' Cleared first so the tree stays empty while loading and also if the load is
            ' cancelled.
            treeList.DataSource = Nothing
            SplashScreenManager.ShowForm(Me, GetType(PdfProgressForm), True, True)
            With SplashScreenManager.Default
                .SetWaitFormCaption("Retrieving annotations...")
                Dim pageCount As Integer = documentProcessor.Document.Pages.Count
                Dim treeListItems As New List(Of TreeListItem)()
                Dim idCounter As Integer = pageCount + 1

                ' Checked once per page, so a cancel takes effect only after the current page has
                ' been read.
                _cancelAnnotationsRetrieving = False
                ' Add tree list items. 
                Dim i As Integer = 1
                Do While i <= pageCount AndAlso Not _cancelAnnotationsRetrieving
                    Dim annotations As IList(Of PdfMarkupAnnotationData) = documentProcessor.GetMarkupAnnotationData(i)
                    ' Pages without annotations get no page node at all.
                    If annotations.Count > 0 Then
                        treeListItems.Add(New TreeListItem(i))

                        For Each annotation As PdfMarkupAnnotationData In annotations
                            treeListItems.Add(New TreeListItem(idCounter, i, annotation))
                            idCounter += 1
                            _countOfAnnotation += 1
                        Next annotation
                    End If

                    ' Progress is the share of pages done. Page 1 of 3 gives 33.33, which
                    ' Convert.ToInt32 rounds to 33, and the last page always gives 100.
                    .SendCommand(PDFEdit.WaitFormCommand.CmdId, Convert.ToInt32((100 * i) / pageCount))
                    ' Hands this control to the wait form along with the cancel command id.
                    .SendCommand(PDFEdit.WaitFormCommand.CancelId, Me)
                    i += 1
                Loop
                ' After a cancel, the partial list is dropped, so the tree is never shown
                ' half-filled.
                If Not _cancelAnnotationsRetrieving Then
                    treeList.DataSource = treeListItems
                    treeList.ExpandAll()
                End If
            End With
        Finally
            ' In Finally, so the wait form closes even if reading a page throws.
            SplashScreenManager.CloseForm()
        End Try
    End Sub

    ''' <summary>
    ''' Turns the focused annotation's bounds into two document positions on its page. Page nodes
    ''' fail the TryCast, so focusing them raises nothing.
    ''' </summary>
    Private Sub UpdateSelectedAnnotation()
        Dim selectedNode As TreeListNode = Me.treeList.FocusedNode

        ' Raise SelectAnnotation event. 
        If selectedNode IsNot Nothing Then
            Dim annotation As PdfTextMarkupAnnotationData = TryCast(selectedNode(annotationDataPropertyName), PdfTextMarkupAnnotationData)
            If annotation IsNot Nothing Then
                Dim pageNumber As Integer = Fix(selectedNode.ParentNode("Id"))
                Dim bottomRight, topleft As PdfDocumentPosition

                bottomRight = New PdfDocumentPosition(pageNumber, annotation.Bounds.BottomRight)
                topleft = New PdfDocumentPosition(pageNumber, annotation.Bounds.TopLeft)

                RaiseEvent SelectAnnotation(topleft, bottomRight)
            End If
        End If
    End Sub

    Public ReadOnly Property countOfAnnotation() As Integer
        Get
            Return _countOfAnnotation
        End Get
    End Property

    ''' <summary>
    ''' With no stored position this returns Nothing, which becomes 0 for an Integer. Pages start at
    ''' 1, so 0 means no position.
    ''' </summary>
    Public ReadOnly Property ActualPos_PageNummer As Integer
        Get
            If ActualPos Is Nothing Then
                Return Nothing
            Else
                Return ActualPos.PageNumber
            End If
        End Get
    End Property

    ''' <summary>
    ''' Nothing here leads SetFocusTreelist to focus the last annotation of the page instead of
    ''' matching by bounds.
    ''' </summary>
    Public ReadOnly Property ActualPos_Bounds As PdfRectangle
        Get
            If ActualPos Is Nothing Then
                Return Nothing
            Else
                Return ActualPos.AnnotationData.Bounds
            End If
        End Get
    End Property

    ''' <summary>
    ''' Scans only the top-level page nodes for the matching page Id. When bounds are given, each
    ''' annotation child is compared by Bounds.Equals. The loop does not stop at a hit, so if
    ''' several annotations share the bounds, the last one gets focus.
    ''' </summary>
    Public Sub SetFocusTreelist(pageNumber As Integer, bounds1 As PdfRectangle)
        For i As Integer = 0 To treeList.Nodes.Count - 1 Step 1
            If treeList.Nodes(i)("Id") = pageNumber Then
                If bounds1 Is Nothing Then
                    treeList.FocusedNode = treeList.Nodes(i).Nodes(treeList.Nodes(i).Nodes.Count - 1)
                Else
                    For z As Integer = 0 To treeList.Nodes(i).Nodes.Count - 1 Step 1
                        ' The cell value is an Object, so .Bounds is resolved late at run time.
                        If treeList.Nodes(i).Nodes(z)(ucPDF_Anotation.annotationDataPropertyName).Bounds.Equals(bounds1) Then
                            treeList.FocusedNode = treeList.Nodes(i).Nodes(z)
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads only the focused annotation and writes its page into the ByRef argument. It removes
    ''' nothing itself. For a page node, or when nothing is focused, it returns Nothing and leaves
    ''' pageNumber unchanged.
    ''' </summary>
    Public Function DeleteAnnotation1(ByRef pageNumber As Integer) As PdfTextMarkupAnnotationData
        Dim bounds As PdfTextMarkupAnnotationData = Nothing
        Dim focusedNode As TreeListNode = treeList.FocusedNode

        If focusedNode IsNot Nothing AndAlso focusedNode.ParentNode IsNot Nothing Then
            bounds = TryCast(focusedNode(annotationDataPropertyName), PdfTextMarkupAnnotationData)
            pageNumber = Fix(focusedNode.ParentNode("Id"))
        End If

        Return bounds
    End Function
#End Region

#Region "TreeList OnEvent"
    Private _cancelAnnotationsRetrieving As Boolean
    Public Sub CancelAnnotationsRetrieving()
        _cancelAnnotationsRetrieving = True
    End Sub

    Private Sub OnFocusedNodeChanged(ByVal sender As Object, ByVal e As FocusedNodeChangedEventArgs) Handles treeList.FocusedNodeChanged
        If e.Node IsNot Nothing Then
            ' Page nodes yield Nothing from the TryCast, which empties the grid.
            propertyGridControl.SelectedObject = TryCast(e.Node(annotationDataPropertyName), PdfTextMarkupAnnotationData)

            ' Update selected annotation in the document viewer. 
            UpdateSelectedAnnotation()
        Else
            propertyGridControl.SelectedObject = Nothing
        End If
    End Sub
#End Region

#Region "Area of PropertyGridControl"
    ''' <summary>
    ''' The grid edits the annotation object in place. The host gets it with its page through
    ''' SaveMark, and the node is then refocused by the annotation's current bounds.
    ''' </summary>
    Private Sub OnCellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs) Handles propertyGridControl.CellValueChanged
        Dim focusedNode As TreeListNode = Me.treeList.FocusedNode

        If focusedNode IsNot Nothing Then
            Dim annotation As PdfTextMarkupAnnotationData = TryCast(focusedNode(annotationDataPropertyName), PdfTextMarkupAnnotationData)
            Dim pageNumber As Integer = Fix(focusedNode.ParentNode("Id"))
            RaiseEvent SaveMark(False, pageNumber, annotation)
            SetFocusTreelist(pageNumber, annotation.Bounds)
        End If
    End Sub

    ''' <summary>
    ''' One bound row of the tree: either a page row built from the page number alone (PageNumber 0,
    ''' no annotation data) or an annotation row with its own Id, its page and its data.
    ''' </summary>
    Private Class TreeListItem
        Public Sub New(pageNumber As Integer)
            id_Renamed = pageNumber
        End Sub

        Public Sub New(id As Integer, pageNumber As Integer, annotationData As PdfMarkupAnnotationData)
            Me.id_Renamed = id
            Me.pageNumber_Renamed = pageNumber
            Me.annotationData_Renamed = annotationData
        End Sub

        Public id_Renamed As Integer
        Private ReadOnly pageNumber_Renamed As Integer

        Public ReadOnly Property Id() As Integer
            Get
                Return id_Renamed
            End Get
        End Property

        Public ReadOnly Property PageNumber() As Integer
            Get
                Return pageNumber_Renamed
            End Get
        End Property

        Private ReadOnly annotationData_Renamed As PdfMarkupAnnotationData
        Public ReadOnly Property AnnotationData() As PdfMarkupAnnotationData
            Get
                Return annotationData_Renamed
            End Get
        End Property

        ''' <summary>
        ''' Falls back through Name, Subject, Contents and Author to the first non-empty value. If
        ''' all are empty, it formats the bounds as whole numbers, for example "X = 72, Y = 700,
        ''' Width = 100, Height = 12".
        ''' </summary>
        Public ReadOnly Property Title() As String
            Get
                If annotationData_Renamed Is Nothing Then
                    Return "Page " & id_Renamed
                End If

                If Not String.IsNullOrEmpty(annotationData_Renamed.Name) Then
                    Return annotationData_Renamed.Name
                End If

                If Not String.IsNullOrEmpty(annotationData_Renamed.Subject) Then
                    Return annotationData_Renamed.Subject
                End If

                If Not String.IsNullOrEmpty(annotationData_Renamed.Contents) Then
                    Return annotationData_Renamed.Contents
                End If

                If Not String.IsNullOrEmpty(annotationData_Renamed.Author) Then
                    Return annotationData_Renamed.Author
                End If

                Return String.Format("X = {0:0}, Y = {1:0}, Width = {2:0}, Height = {3:0}", annotationData_Renamed.Bounds.Left, annotationData_Renamed.Bounds.Top, annotationData_Renamed.Bounds.Width, annotationData_Renamed.Bounds.Height)
            End Get
        End Property
    End Class

#End Region

End Class
