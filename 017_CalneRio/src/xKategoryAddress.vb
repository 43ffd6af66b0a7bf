''' <summary>
''' Reads address-category data through DorlaVex.C_Data.Table. C_AdrItemKategorie turns a category
''' type code and, optionally, an address id into role flags; C_AdrFormParameter bundles values for
''' an address form; KategoryAddress loads one T_KAT_ADRESS row by id. The types share no state.
''' </summary>
Public Structure C_AdrItemKategorie

    Public istWaldbesitzer As Boolean
    Public istArbeiter As Boolean
    Public istOnlyANSPP As Boolean
    Public istANSPP As Boolean
    Public istMandant As Boolean
    Public istWbFBG As Boolean
    Public AdrKatTyp As String
    ''' <summary>
    ''' Flags come from two sources and are only ever set to True: the category row whose TYP equals
    ''' pAdrTyp, then every category assigned to the address in ADR_KAT. For example, type ARBEI
    ''' with an address whose only assignment is ANSPP yields istArbeiter, istANSPP and istOnlyANSPP
    ''' all True.
    ''' </summary>
    Public Shared Function GetAdrKategorie(pIdAdr As String, pAdrTyp As String) As C_AdrItemKategorie
        Dim result = New C_AdrItemKategorie With {
          .AdrKatTyp = pAdrTyp
        }

        ' Single quotes in the type code are doubled so the value stays inside the SQL string
        ' literal; ISNULL makes a NULL flag read as False.
        Dim dta = DorlaVex.C_Data.Table("SELECT ISNULL(IST_WALDBESITZER,0) FROM T_KAT_ADRESS WHERE TYP='" + Replace(pAdrTyp, "'", "''") + "'")
        If dta.Rows.Count > 0 Then
            result.istWaldbesitzer = dta.Rows(0).Item(0)
        End If
        dta = Nothing

        ' Reads the same row's TYP to set the role flags; an unknown code or no row leaves them
        ' False, and istOnlyANSPP is never set here.
        Dim dtaT = DorlaVex.C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE TYP='" + Replace(pAdrTyp, "'", "''") + "'")
        If dtaT.Rows.Count > 0 Then
            result.istArbeiter = dtaT.Rows(0).Item("TYP").ToString = "ARBEI"
            result.istWbFBG = dtaT.Rows(0).Item("TYP").ToString = "WBFBG"
            result.istMandant = dtaT.Rows(0).Item("TYP").ToString = "ORGEI"
            result.istANSPP = dtaT.Rows(0).Item("TYP").ToString = "ANSPP"
        End If
        dtaT = Nothing

        Dim idAdr As Long
        ' A non-numeric, zero or negative id skips the address lookup, so the result reflects only
        ' pAdrTyp.
        If Long.TryParse(pIdAdr, idAdr) AndAlso idAdr > 0 Then
            ' The LEFT JOIN keeps assignments without a category row; those give IS_WB 0 and an
            ' empty TYP, so they set no flag.
            Dim dta2 = DorlaVex.C_Data.Table("SELECT ISNULL(T_KAT_ADRESS.IST_WALDBESITZER,0)  AS IS_WB,T_KAT_ADRESS.TYP" +
                                           " FROM ADR_KAT " +
                                           " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS " +
                                           " WHERE ADR_KAT.ID_ADR = " + idAdr.ToString())

            For i = 0 To dta2.Rows.Count - 1
                If dta2.Rows(i)("IS_WB") = True Then
                    result.istWaldbesitzer = True
                End If

                ' True only when the address has exactly one assigned category and it is ANSPP;
                ' two rows, even both ANSPP, leave it False.
                If dta2.Rows.Count = 1 AndAlso dta2.Rows(i)("TYP").ToString = "ANSPP" Then
                    result.istOnlyANSPP = True
                End If

                If dta2.Rows(i)("TYP").ToString = "ANSPP" Then
                    result.istANSPP = True
                End If

                If dta2.Rows(i)("TYP").ToString = "ARBEI" Then
                    result.istArbeiter = True
                End If


                If dta2.Rows(i)("TYP").ToString = "ORGEI" Then
                    result.istMandant = True
                End If

                If dta2.Rows(i)("TYP").ToString = "WBFBG" Then
                    result.istWbFBG = True
                End If

            Next
            dta2 = Nothing
        End If

        Return result
    End Function

End Structure
''' <summary>
''' The constructor fills every field, so any field no overload sets reads as 0, an empty string or
''' False.
''' </summary>
Public Structure C_AdrFormParameter
    Public ID_ADR As Integer
    Public ID_Item As Integer
    Public AdrKatTyp As String
    Public IsReadOnlyMain As Boolean
    Public ActionName As String
    Public Sub New(_pIdAdr As Integer)
        ID_ADR = _pIdAdr
        ID_Item = 0
        AdrKatTyp = ""
        ActionName = ""
        IsReadOnlyMain = False
    End Sub
    ''' <summary>
    ''' Rebuilds through the constructor and copies each field, giving a separate value with the
    ''' same contents.
    ''' </summary>
    Public Function Clone() As C_AdrFormParameter
        Return New C_AdrFormParameter(ID_ADR) With {
        .ID_Item = ID_Item,
        .AdrKatTyp = AdrKatTyp,
        .ActionName = ActionName,
        .IsReadOnlyMain = IsReadOnlyMain
        }
    End Function
    Public Shared Function FillParamters(_pIdADR As Integer, _pIsReadOnly As Boolean,
                                         pAdrKatTyp As String) As C_AdrFormParameter
        Return New C_AdrFormParameter(_pIdADR) With
        {.IsReadOnlyMain = _pIsReadOnly,
        .AdrKatTyp = pAdrKatTyp
        }
    End Function
    Public Shared Function FillParamters(_pIdADR As Integer, _pIsReadOnly As Boolean,
                                         pAdrKatTyp As String, pIdItem As Integer) As C_AdrFormParameter
        Return New C_AdrFormParameter(_pIdADR) With
        {.IsReadOnlyMain = _pIsReadOnly,
        .AdrKatTyp = pAdrKatTyp,
        .ID_Item = pIdItem
        }
    End Function
    Public Shared Function FillParamters(_pIdADR As Integer, _pIsReadOnly As Boolean,
                                         pAdrKatTyp As String, pIdItem As String, pActionName As String) As C_AdrFormParameter
        Dim result = C_AdrFormParameter.FillParamters(_pIdADR, _pIsReadOnly, pAdrKatTyp)
        ' pIdItem is a String converted to Integer on assignment, so it has to hold a whole number
        ' within Integer range.
        result.ID_Item = pIdItem
        result.ActionName = pActionName
        Return result
    End Function
End Structure
Public Class KategoryAddress
    Dim _ID As Integer
    Dim _Name As String
    Dim _Type As String
    Dim _isAusgangRech As Boolean
    Dim _isRechnung As Boolean
    Dim _isLieferant As Boolean

    ''' <summary>
    ''' True only while no id has been set, as after the parameterless constructor.
    ''' </summary>
    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return _ID = 0
        End Get
    End Property

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    Public Property KatType() As String
        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = Value
        End Set
    End Property

    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal Value As Integer)
            _ID = Value
        End Set
    End Property

    Public Property IsLieferant() As Boolean
        Get
            Return _isLieferant
        End Get
        Set(ByVal Value As Boolean)
            _isLieferant = Value
        End Set
    End Property

    Public Property IsRechnung() As Boolean
        Get
            Return _isRechnung
        End Get
        Set(ByVal Value As Boolean)
            _isRechnung = Value
        End Set
    End Property

    Public Property IsAusgangRech() As Boolean
        Get
            Return _isAusgangRech
        End Get
        Set(ByVal Value As Boolean)
            _isAusgangRech = Value
        End Set
    End Property

    Public Sub New()

    End Sub
    Public Sub New(Id As Integer)
        ' Name is LANG, falling back to KURZ when LANG is NULL, and NULL flags read as False; the
        ' id must exist, since the first row is read without checking the count.
        Dim dta = DorlaVex.C_Data.Table(" SELECT ID, ISNULL(LANG,KURZ) AS NAME ,TYP ," +
                                          " ISNULL(IST_RECHNUNG,0) AS IST_RECHNUNG," +
                                          " ISNULL(IST_LIEFERANT,0) AS IST_LIEFERANT," +
                                          " ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG " +
                                          " FROM T_KAT_ADRESS " +
                                          "WHERE ID =" & Id)
        Me._ID = dta.Rows(0).Item("ID")
        Me._Name = dta.Rows(0).Item("NAME")
        Me._Type = dta.Rows(0).Item("TYP")
        Me._isAusgangRech = dta.Rows(0).Item("IST_AUSGANGSRECHNUNG")
        Me._isRechnung = dta.Rows(0).Item("IST_RECHNUNG")
        Me._isLieferant = dta.Rows(0).Item("IST_LIEFERANT")

        dta = Nothing

    End Sub
End Class
