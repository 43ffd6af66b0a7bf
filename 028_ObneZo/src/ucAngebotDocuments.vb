''' <summary>
''' Shows an offer's stored PDF in a document viewer, sets the viewer's document name to the offer
''' number, and can toggle the viewer's ribbon.
''' </summary>
Public Class ucAngebotDocuments

    Sub New()
        InitializeComponent()
    End Sub

    Public Sub LoadDocuments(ByVal Id_Kopf As Integer)
        ' Applies the zoom first, so LoadAngebot is called without zooming again.
        ucDocAngebot.Zoom("ANGEBOT_DOK")
        LoadAngebot(Id_Kopf, False)
    End Sub

    Public Function LoadAngebot(ByVal pIdAngebotKopf As Integer, ByVal pWithZoom As Boolean) As Boolean
        If pWithZoom Then
            ucDocAngebot.Zoom("ANGEBOT_DOK")
        End If

        Dim bolLoaded As Boolean = False
        ' Returns Nothing when no document is stored, and then the viewer is left unchanged and
        ' the function returns False.
        Dim bteReader As Byte() = DorlaVex.C_Data.VarBinaryValue("SELECT  ANGEBOT_DOKUMENT_FILE FROM ANGEBOT_KOPF_DOKUMENTE WHERE ID_ANGEBOT_KOPF = 0" & pIdAngebotKopf)
        If bteReader IsNot Nothing Then
            Dim ms As New IO.MemoryStream(bteReader)
            ucDocAngebot.pvPdf.LoadDocument(ms)
            Dim rTable As DataTable = DorlaVex.C_Data.Table("SELECT NUMMER FROM ANGEBOT_KOPF WHERE ID = " & pIdAngebotKopf)
            If rTable.Rows.Count > 0 Then
                ' The offer number becomes the viewer's document name.
                ucDocAngebot.docName = rTable.Rows(0)("NUMMER")
            End If
            rTable = Nothing
            bolLoaded = True
            ucDocAngebot.pvPdf.Refresh()
        End If

        Return bolLoaded
    End Function

    Public Sub ShowRibbonBar(ByVal bolValue As Boolean)
        ucDocAngebot.rcPdf.Visible = bolValue
        If bolValue Then
            ' Lays the viewer out again when the ribbon becomes visible.
            ucDocAngebot.PerformLayout()
        End If
    End Sub

    Private Sub ucRechDocuments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'LoadStrings
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

    End Sub
End Class
