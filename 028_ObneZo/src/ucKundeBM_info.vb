''' <summary>
''' The customer of a delivery report (BM_KOPF) as the delivery report form shows it: the
''' customer panel ucKunde, opened for the report.
''' </summary>
Public Class ucKundeBM_info
    Inherits ucKunde

    Public Overloads Sub Run(pIdBM_Kopf As Integer)
        MyBase.Run(pIdBM_Kopf, "BM_KOPF")
    End Sub
End Class
