' Provides the shared item types for lookup tables, a loader for a table's column metadata, and a
' small validation result holder. The item classes share ID, NUMMER, KURZ and LANG, and their
' ToString picks the first non-empty text so an item shows a readable label. T_TableMetadata
' queries the database's column catalog in its constructor, so TblColumns and ColumnUNQ are filled
' once construction returns. Derived items such as T_WarenGrItem raise PropertyChanged through the
' base OnPropertyChanged.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports DorlaVex

''' <summary>
''' The Display Order values fix the order of the seven properties from 1 to 7. These properties are
''' auto-properties, so only subclass setters that call OnPropertyChanged send change notices.
''' </summary>
Public Class T_TableItemBase
    Implements INotifyPropertyChanged

    <LocalizedDisplayName("262")>
    <Display(Order:=1)>
    Public Overridable Property ID As Integer

    <LocalizedDisplayName("73")>
    <Display(Order:=2)>
    Public Overridable Property NUMMER As String


    <LocalizedDisplayName("263")>
    <Display(Order:=3)>
    Public Overridable Property KURZ As String

    <LocalizedDisplayName("264")>
    <Display(Order:=4)>
    Public Overridable Property LANG As String

    <LocalizedDisplayName("265")>
    <Display(Order:=5)>
    Public Overridable Property LDNR As Integer?

    <LocalizedDisplayName("71")>
    <Display(Order:=6)>
    Public Overridable Property STANDART As Boolean

    <LocalizedDisplayName("165")>
    <Display(Order:=7)>
    Public Overridable Property UNZULASSIG As Boolean

    ' DevExpress braucht diese Schnittstelle

    Public Event PropertyChanged As PropertyChangedEventHandler _
            Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' When a property setter calls this without an argument, CallerMemberName fills in that
    ''' property's name.
    ''' </summary>
    Protected Sub OnPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Finds the public property by exact name through reflection. It returns the Name of its
    ''' DisplayAttribute, or the given name itself when the property or the attribute is absent.
    ''' </summary>
    Public Function GetDisplayName(propertyName As String) As String
        Dim prop = Me.GetType().GetProperty(propertyName)
        If Not IsNothing(prop) Then
            Dim a = prop.GetCustomAttribute(Of DisplayAttribute)()
            If Not IsNothing(a) Then
                Return a.Name
            End If
        End If
        Return propertyName
    End Function


    ''' <summary>
    ''' Fallback order is KURZ, LANG, NUMMER, then ID. For example, with KURZ empty and LANG
    ''' "Schraube", it returns "Schraube".
    ''' </summary>
    Public Overrides Function ToString() As String
        If Not String.IsNullOrEmpty(KURZ) Then Return KURZ
        If Not String.IsNullOrEmpty(LANG) Then Return LANG
        If Not String.IsNullOrEmpty(NUMMER) Then Return NUMMER
        ' The Integer ID is converted implicitly to text, so an item with only ID 0 shows "0".
        Return ID
    End Function

End Class


''' <summary>
''' Like T_TableItemBase, but without change notification and with a nullable ID.
''' </summary>
Public Class TableItemBase
    ' Einheitliche Eigenschaften für die Listen (Kurz, Lang, ID, Nummer)

    <LocalizedDisplayName("262")>
    Public Overridable Property ID As Integer?

    <LocalizedDisplayName("73")>
    Public Overridable Property NUMMER As String

    <LocalizedDisplayName("263")>
    Public Overridable Property KURZ As String

    <LocalizedDisplayName("264")>
    Public Overridable Property LANG As String

    Public Function GetDisplayName(propertyName As String) As String
        Dim prop = Me.GetType().GetProperty(propertyName)
        If Not IsNothing(prop) Then
            Dim a = prop.GetCustomAttribute(Of DisplayAttribute)()
            If Not IsNothing(a) Then
                Return a.Name
            End If
        End If
        Return propertyName
    End Function


    Public Overrides Function ToString() As String
        If Not String.IsNullOrEmpty(KURZ) Then Return KURZ
        If Not String.IsNullOrEmpty(LANG) Then Return LANG
        If Not String.IsNullOrEmpty(NUMMER) Then Return NUMMER
        ' When all texts and ID are empty, "<leer>" is shown instead of an empty label.
        Return If(ID.HasValue, ID.ToString(), "<leer>")
    End Function

End Class

Public Class T_TableMetadata
    Private ReadOnly TblName As String
    Public ColumnUNQ As String = ""
    Public ReadOnly TblColumns As List(Of T_TableColumn)

    ''' <summary>
    ''' The catalog query runs at once, so every construction costs a database round trip.
    ''' </summary>
    Public Sub New(_tblName As String)
        TblName = _tblName
        TblColumns = New List(Of T_TableColumn)()
        InitTableFields()
    End Sub

    ''' <summary>
    ''' Missing lengths become 0, missing precision 10 and missing scale 0. A column counts as
    ''' required when IS_NULLABLE is NO or NEIN. Single quotes in the table name are doubled before
    ''' it is placed in the SQL text.
    ''' </summary>
    Private Function InitTableFields() As Boolean
        '' Liest alle Tabellenfelder aus INFORMATION_SCHEMA
        Dim sqlsel = $"SELECT " &
                     " COLUMN_NAME,DATA_TYPE " &
                     " , ISNULL( CHARACTER_MAXIMUM_LENGTH,0) CHARACTER_MAXIMUM_LENGTH " &
                     " , CASE WHEN UPPER(IS_NULLABLE) IN ('NO','NEIN') THEN 1 ELSE 0 END IS_REQUIRED " &
                     " , ISNULL(NUMERIC_PRECISION,10) NUMERIC_PRECISION, ISNULL(NUMERIC_SCALE,0) NUMERIC_SCALE  " &
                     " FROM information_schema.columns " &
                     " WHERE TABLE_NAME = '" & If(TblName, "").Replace("'", "''") & "' "

        Dim tblN = C_Data.Table(sqlsel)
        Dim row = tblN.Rows.Count
        For i = 0 To tblN.Rows.Count - 1
            ' Column names are upper-cased, so later lookups by name must use upper case.
            Dim tblFldMeta = New T_TableColumn() With {
                .Name = tblN.Rows(i)("COLUMN_NAME").ToString.ToUpper,
                .MaxLength = CType(tblN.Rows(i)("CHARACTER_MAXIMUM_LENGTH"), Integer),
                .Required = CType(tblN.Rows(i)("IS_REQUIRED"), Boolean),
                .NumSize = CType(tblN.Rows(i)("NUMERIC_PRECISION"), Integer),
                .NumDecimal = CType(tblN.Rows(i)("NUMERIC_SCALE"), Integer)
            }

            ' Only the first required NUMMER or KURZ column in row order is chosen. Once ColumnUNQ
            ' is set, later rows are skipped here.
            If CType(tblN.Rows(i)("IS_REQUIRED"), Boolean) AndAlso ColumnUNQ = "" Then
                Select Case tblN.Rows(i)("COLUMN_NAME").ToString.ToUpper
                    Case "NUMMER"
                        ColumnUNQ = "NUMMER"
                    Case "KURZ"
                        ColumnUNQ = "KURZ"
                End Select
            End If

            TblColumns.Add(tblFldMeta)
        Next
        ' With no required NUMMER or KURZ, KURZ is the default. The loop then marks that column
        ' required even if the database allows nulls. If no KURZ column exists, nothing changes.
        If ColumnUNQ = "" Then ColumnUNQ = "KURZ"
        For iCod = 0 To TblColumns.Count - 1
            If TblColumns(iCod).Name = ColumnUNQ AndAlso TblColumns(iCod).Required = False Then
                TblColumns(iCod).Required = True
            End If
        Next
        Return True
    End Function

End Class

Public Class T_TableColumn
    Public Property Name As String
    Public Property Required As Boolean
    Public Property MaxLength As Integer
    Public Property NumSize As Integer
    Public Property NumDecimal As Integer
End Class

Public Class T_TableItemUni
    Inherits T_TableItemBase

End Class

Public Class T_WarenGrItem
    Inherits T_TableItemBase

    Private _isChecked As Boolean
    ''' <summary>
    ''' The notice fires only on a real change; setting the same value again is silent.
    ''' </summary>
    Public Overridable Property IsChecked As Boolean
        Get
            Return _isChecked
        End Get
        Set(value As Boolean)
            If _isChecked <> value Then
                _isChecked = value
                OnPropertyChanged()
            End If
        End Set
    End Property


End Class


''' <summary>
''' Holds one field's validation outcome. It stays valid while ErrorText is empty, so SetError with
''' an empty message still counts as valid.
''' </summary>
Public Class ValidItemInfo

    Public Property FieldName As String = ""
    Public Property ErrorText As String = ""

    Public ReadOnly Property IsValid As Boolean
        Get
            Return ErrorText = ""
        End Get
    End Property
    Public Sub SetError(name As String, errMsg As String)
        FieldName = name
        ErrorText = errMsg
    End Sub

End Class
