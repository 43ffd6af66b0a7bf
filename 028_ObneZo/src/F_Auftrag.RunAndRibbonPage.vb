' Opens the order form either as an MDI child or modally, and both paths end in Run with an
' order-head id and a read-only flag. For a new order (id 0), RunModal first makes sure a number
' is available, either from the preset-number query or from C_GenNr. For an existing order it
' tries a record lock unless the user's rights are already read-only.
Imports Microsoft.Data.SqlClient

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private ReadOnly Property MapControl As GMap.NET.WindowsForms.GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property

    ''' <summary>
    ''' Hidden keeps the designer from serializing this write-only reference, which is stored in f.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property Mainform() As F_Main_Ribb
        Set(ByVal Value As F_Main_Ribb)
            f = Value
        End Set
    End Property


    Public Overloads Sub RunMDI(ByRef pIdAuftragKopfByRef As Integer, pReadOnly As Boolean)
        ' MDI mode passes the caller's read-only flag unchanged and takes no record lock.
        Run(pIdAuftragKopfByRef, pReadOnly, False)
    End Sub
    Public Overloads Function RunModal(ByRef pIdAuftragKopfByRef As Integer) As Boolean
        Dim bolReadOnly As Boolean

        If pIdAuftragKopfByRef = 0 Then                                                             'Prüfen ob eine vorgegebene Nummer besteht, wenn nicht nachsehen in der Tabelle der vorgegebenen Naummern 
            Dim par() As SqlParameter = {DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User), DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)}
            Dim dt As DataTable = DorlaVex.C_Data.Table("cust_wfp_AUFTRAG_KOPF_NUMMER_SEL", par)
            ' No row, or an empty first column, means no preset number exists, so automatic
            ' generation must be possible or the form never opens.
            If dt.Rows.Count = 0 OrElse dt.Rows(0)(0).ToString = "" Then                            'Wenn nicht eine vorgegebene Nummer feststellen
                Dim genNr As New C_GenNr("AUFTRAG")
                If Not genNr.isPossibleGen Then                                                     'Wenn nicht feststellen, dass automatisch generiert werden kann, gleich abbrechen
                    LanviVo.C_MssgBox.Meldung("FE-AU-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
                    Return False
                End If
            End If
            dt = Nothing
        End If

        bolReadOnly = LanviVo.C_Rights.IsNodeReadOnly("AUFTRAGE")
        If Not bolReadOnly And pIdAuftragKopfByRef <> 0 Then        'Datensatz lock nur wenn keine neue Eingabe
            ' A failed lock, for example while another user holds it, downgrades to read-only
            ' instead of aborting.
            If Not LanviVo.C_Lock.LockOn("ID_AUFTRAG_KOPF", pIdAuftragKopfByRef) Then bolReadOnly = True
        End If
        Run(pIdAuftragKopfByRef, bolReadOnly, True)
        Return bolChange
    End Function


End Class
