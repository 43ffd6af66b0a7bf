' Manages a simple lookup table whose name is passed to the constructor, with the columns ID,
' NUMMER, KURZ, LANG, LDNR, STANDART and UNZULASSIG. LoadItems reads all rows into T_TableItemUni
' objects, and CreteNew proposes the next free ID. Valid checks required fields and uniqueness
' against T_TableMetadata, and Save writes an item back. Save does no checks of its own, so Valid
' carries all the rules. LocalizedDisplayNameAttribute supplies property captions that are looked
' up through C_Loc whenever they are read.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore

Public Class C_TableUni
    Private ReadOnly tbl_Name As String = ""
    ''' <summary>
    ''' Holds the column list, required flags and unique column for this table, loaded by table
    ''' name; Valid reads it on each call.
    ''' </summary>
    Public TableMetaData As T_TableMetadata

    Sub New(tblName As String)
        tbl_Name = tblName
        TableMetaData = New T_TableMetadata(tbl_Name)
    End Sub

    Public Function LoadItems() As IList(Of T_TableItemUni)
        ' Each row maps to one item; only LDNR may be missing, and it becomes Nothing.
        Dim rows = C_Data.Table($"SELECT * FROM {tbl_Name}").Rows.Cast(Of Object)().Select(Function(row) CType(row, DataRow))
        Return rows.Select(Function(row) New T_TableItemUni() With {
                                          .ID = Convert.ToInt32(row("ID")),
                                          .NUMMER = row("NUMMER").ToString(),
                                          .KURZ = row("KURZ").ToString(),
                                          .LANG = row("LANG").ToString(),
                                          .LDNR = ToFieldValue(Of Integer?)(row, "LDNR", False),
                                          .STANDART = Convert.ToBoolean(row("STANDART")),
                                          .UNZULASSIG = Convert.ToBoolean(row("UNZULASSIG"))
                                      }).ToList
    End Function


    Public Function CreteNew() As T_TableItemUni
        Dim item As New T_TableItemUni() With {
                .NUMMER = "",
                .KURZ = "",
                .LANG = ""
            }

        ' The new ID is the highest existing ID plus one, or 1 for an empty table; for example,
        ' IDs 1, 2 and 7 give 8. Nothing is inserted until Save runs.
        Dim sqlNewId As String = $" SELECT  CASE WHEN  MAX(T.ID) IS NULL THEN 1 ELSE MAX(T.ID)+1 END AS NEW_ID  FROM {tbl_Name} T "
        Dim dataTableNewId As DataTable = C_Data.Table(sqlNewId)
        item.ID = dataTableNewId.Rows(0)("NEW_ID")

        Return item
    End Function

    Public Function Valid(item As T_TableItemUni, IsNewItem As Boolean) As ValidItemInfo
        Dim valItem As New ValidItemInfo()
        For i As Integer = 0 To TableMetaData.TblColumns.Count - 1
            ' Only the unique column and the required columns are checked. The first failing field
            ' returns at once, so each call reports at most one field error.
            If TableMetaData.TblColumns(i).Name = TableMetaData.ColumnUNQ OrElse TableMetaData.TblColumns(i).Required Then
                Select Case TableMetaData.TblColumns(i).Name
                    Case "ID"

                        If item.ID <= 0 Then valItem.SetError("ID", C_Loc.MeldungText("FE-GL-49{" & item.GetDisplayName("ID") & "}"))
                        If Not valItem.IsValid Then Return valItem
                    Case "NUMMER"

                        If String.IsNullOrEmpty(item.NUMMER) Then valItem.SetError("NUMMER", C_Loc.MeldungText("FE-GL-49{" & item.GetDisplayName("NUMMER") & "}"))
                        If Not valItem.IsValid Then Return valItem
                    Case "KURZ"

                        If String.IsNullOrEmpty(item.KURZ) Then valItem.SetError("KURZ", C_Loc.MeldungText("FE-GL-49{" & item.GetDisplayName("KURZ") & "}"))
                        If Not valItem.IsValid Then Return valItem

                    Case "LANG"

                        If String.IsNullOrEmpty(item.LANG) Then valItem.SetError("LANG", C_Loc.MeldungText("FE-GL-49{" & item.GetDisplayName("LANG") & "}"))
                        If Not valItem.IsValid Then Return valItem

                    Case "LDNR"
                        ' LDNR counts as missing only when it has no value; zero passes.
                        If Not item.LDNR.HasValue Then valItem.SetError("LDNR", C_Loc.MeldungText("FE-GL-49{" & item.GetDisplayName("LDNR") & "}"))
                        If Not valItem.IsValid Then Return valItem

                End Select

            End If

        Next

        'neuer kunde mit bereits existierender matchcode kann nicht angelest werden
        Dim dataTable As DataTable = C_Data.Table("SELECT COUNT(TBL." & TableMetaData.ColumnUNQ & ") AS CNT " & " FROM " & tbl_Name & "  TBL" & " WHERE TBL." & TableMetaData.ColumnUNQ & " = " & If(TableMetaData.ColumnUNQ = "NUMMER", item.NUMMER, item.KURZ).ToSQL &
                                                  " AND TBL.UNZULASSIG = " & item.UNZULASSIG.ToSQL &
                                                  If(IsNewItem, "", " AND TBL.ID <> " & item.ID))
        ' The count covers rows that have the same NUMMER or KURZ value, whichever is the unique
        ' column, and the same UNZULASSIG flag. An existing item leaves out its own row by ID, so
        ' saving unchanged data is not reported as a duplicate.
        If dataTable.Rows.Count > 0 AndAlso dataTable.Rows(0)(0) > 0 Then
            Dim colname As String = TableMetaData.ColumnUNQ
            If TableMetaData.ColumnUNQ = "NUMMER" Then
                colname = item.GetDisplayName("NUMMER")
            Else
                colname = item.GetDisplayName("KURZ")
            End If
            ' The message names the field by its display caption instead of the raw column name.
            valItem.SetError(TableMetaData.ColumnUNQ, C_Loc.MeldungText("FE-SD-01{" & colname & "}"))
            Return valItem
        Else
            dataTable = Nothing
            'neuer kunde kann nicht mit existierende id angelest werden
            Dim dataTableId As DataTable = C_Data.Table("SELECT COUNT(TBL.ID) AS POCET " & " FROM " & tbl_Name & " TBL " & " WHERE TBL.ID =" & item.ID &
                                                        If(IsNewItem, "", " AND TBL.ID <> " & item.ID))
            ' For an existing item the query asks for ID = x and ID <> x together, so the count is
            ' 0; only a new item can fail here with FE-GL-03.
            If dataTableId.Rows.Count > 0 AndAlso dataTableId.Rows(0)(0) > 0 Then
                valItem.SetError("ID", C_Loc.MeldungText("FE-GL-03"))
                Return valItem
            End If
            dataTableId = Nothing

            Return valItem
        End If
    End Function
    ''' <summary>
    ''' Writes an item and returns its ID. A new item, or one with ID 0, is first inserted with its
    ''' basic columns. The same UPDATE that existing items get then writes every field, including
    ''' LDNR and STANDART.
    ''' </summary>
    Public Function Save(item As T_TableItemUni, IsNewItem As Boolean) As Integer
        With item
            If .ID = 0 Or IsNewItem Then

                Dim ins As String = ""

                ins = $"INSERT INTO {tbl_Name} (ID,NUMMER,KURZ,LANG,UNZULASSIG) " &
                        $"VALUES ({ .ID},{ .NUMMER.ToSQL},{ .KURZ.ToSQL},{ .LANG.ToSQL},{ .UNZULASSIG.ToSQL}) "
                C_Data.Table(ins)

            End If
            Dim sql = $"UPDATE {tbl_Name} SET
            [NUMMER] ={ .NUMMER.ToSQL} 
            ,[KURZ] = { .KURZ.ToSQL}  
            ,[LANG]= { .LANG.ToSQL}
            ,[LDNR]= { .LDNR.ToSQL} 
            ,[STANDART]= { .STANDART.ToSQL} 
            ,[UNZULASSIG]= { .UNZULASSIG.ToSQL} 
            WHERE ID= {item.ID}"
            C_Data.ExecuteSQL(sql)
            ' Marking this item as STANDART clears the flag on every other row, which leaves this
            ' row as the only one with it set.
            If .STANDART = True Then
                C_Data.ExecuteSQL($"UPDATE {tbl_Name} SET STANDART = 0 WHERE ID <> " & .ID)
            End If

        End With
        Return item.ID
    End Function

    ''' <summary>
    ''' Deletes one row inside a transaction. On any error the user sees FE-GL-34 with the exception
    ''' text, the transaction is rolled back and False is returned.
    ''' </summary>
    Public Function Delete(id As Integer) As Boolean
        C_Data.BeginTransaction()
        Try
            C_Data.ExecuteSQL($"DELETE FROM {tbl_Name} WHERE ID=" & id)
            C_Data.Commit()
            Return True
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            C_Data.Rollback()
        End Try
        Return False
    End Function

End Class

''' <summary>
''' A display-name attribute whose caption is looked up by string id each time DisplayName is read;
''' the raw id is passed to the base class.
''' </summary>
Public Class LocalizedDisplayNameAttribute
    Inherits DisplayNameAttribute

    Private ReadOnly _stringID As String

    Public Sub New(stringID As String)
        MyBase.New(stringID)
        Me._stringID = stringID
    End Sub

    Public Overrides ReadOnly Property DisplayName() As String
        Get
            ' The loaded collection is indexed by the same id to pick the caption.
            Return C_Loc.LoadColString(1, _stringID, "")(_stringID)
        End Get
    End Property
End Class
