' Turns a cell value into a SQL literal chosen by its runtime type name, and refreshes the
' master-data grid when its tab is shown.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports CalbeTra
Imports WfpAI
Imports ValvaLia
Imports ObraBex.GF
Imports JalviVia
Imports JalviVia.GF_DxControl
Imports ObraBex.GF_File
Imports JalviVia.GF_File

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Only the tab holding gvDef_Stamm gets a layout refresh and focus; DoEvents then processes
    ''' pending window messages so the change is drawn before the caller continues.
    ''' </summary>
    Private Sub PerformLayoutChanges()
        If xtcHabdaten.SelectedTabPage.Name = xtpHabVerm.Name Then
            gvDef_Stamm.LayoutChanged()
            gvDef_Stamm.Focus()
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' pObj must not be Nothing, since GetType is called on it; unlisted types such as Int16 or
    ''' Single keep the default NULL.
    ''' </summary>
    Private Function FormatSQLfield(pObj As Object) As String
        Dim strZwischen As String = "NULL"

        Select Case pObj.GetType().Name

            Case "String"
                'data is type string
                strZwischen = CStr(IIf(pObj.ToString() = "", "NULL", String.Format("'{0}'", Replace(CStr(pObj), "'", "''"))))

            Case "DateTime"
                'data is type DateTime
                If pObj.ToString() = "" Then
                    strZwischen = "NULL"
                Else
                    ' Only dd.MM.yyyy is passed on, so any time of day is dropped.
                    strZwischen = c_format.TransDate_toSQL(c_format.to_string(pObj, "dd.MM.yyyy"))
                End If

            Case "Int32", "Int64"
                'data is type Int32 or Int64
                strZwischen = CStr(IIf(pObj.ToString() = "", "NULL", pObj))

            Case "Decimal", "Double"
                'data is type Decimal or Double
                strZwischen = CStr(IIf(pObj.ToString() = "", "NULL", pObj.ToString().Replace(",", ".")))

            Case "Boolean"
                'data is type Boolean
                strZwischen = CStr(IIf(pObj = True, 1, 0))

            Case "DBNull"
                'data is type DBNull
                strZwischen = "NULL"

        End Select

        Return strZwischen
    End Function

End Class
