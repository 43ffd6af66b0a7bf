' Runs a modal dialog for choosing a model. Run sets the view captions and initial model, blocks
' in ShowDialog, then returns the selected model through its ByRef argument. RefreshHS loads one
' model's rows into the HS grid and sets up its columns.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports MidetorLocCore.C_Loc
Imports CalneRio

Partial Public Class F_Imp_Zuord_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private ReadOnly ColString As Collection

    ''' <summary>
    ''' ID_MODELS is both input and output: after the dialog closes it holds the name of bsiModelle
    ''' if that name is numeric, otherwise 0.
    ''' </summary>
    Public Sub Run(ByRef ID_MODELS As Integer)

        LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        gvHS.ViewCaption = ColString("491") 'Zuordnung Baumholzsorten
        gvHA.ViewCaption = ColString("487") 'Zuordnung Holzart
        gvGKL.ViewCaption = ColString("495") 'Zuordnung Güteklasse
        gvSTKL.ViewCaption = ColString("499") 'Zuordnung Stärkeklasse
        gvME.ViewCaption = ColString("723") 'Zuordnung Mengeneinheit
        InitModelle(ID_MODELS)
        bolLoad = False
        ShowDialog()
        ID_MODELS = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
    End Sub

    Private Sub RefreshHS(ByVal pIdModels As Integer)
        Dim strSQL As String = "SELECT HS,ID_T_HOLZSORTE FROM MODELS_IMP_T_HOZSORTE WHERE ID_MODELS = " & pIdModels
        gcHS.DataSource = (DorlaVex.C_Data.Table(strSQL))

        Dim view = gvHS
        ' Columns are matched by field name: HS keeps its defaults, ID_T_HOLZSORTE becomes an
        ' editable lookup over rows with UNZULASSIG null or 0, ordered by LDNR, and every other
        ' column is hidden.
        For i As Integer = 0 To view.Columns.Count - 1
            Select Case view.Columns(i).FieldName
                Case "HS"
                Case "ID_T_HOLZSORTE"
                    strSQL = "SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG, LDNR " +
                        "FROM T_HOLZSORTE WHERE ISNULL(T_HOLZSORTE.UNZULASSIG,0)=0  ORDER BY LDNR"
                    view.Columns(i).Caption = ColString("1503")
                    view.Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))
                    view.Columns(i).OptionsColumn.AllowEdit = True
                Case Else
                    view.Columns(i).Visible = False
            End Select
        Next
    End Sub

End Class
