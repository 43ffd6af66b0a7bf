''' <summary>
''' Helpers that F_A_T_FWJ calls unqualified (written from its calls: no part holds them).
''' </summary>
Public Module C_FormHelp

    ''' <summary>
    ''' The value, or pDefault (0) when it is Nothing, DBNull or an empty text: a focused row's ID read as text
    ''' becomes a number, an empty one 0.
    ''' </summary>
    Public Function Nz(ByVal pValue As Object, Optional ByVal pDefault As Object = 0) As Object
        If pValue Is Nothing OrElse IsDBNull(pValue) OrElse pValue.ToString = "" Then Return pDefault
        Return pValue
    End Function

    ''' <summary>
    ''' Asks whether the unsaved input is to be saved (message SI-GL-22): Yes, No or Cancel.
    ''' </summary>
    Public Function SaveQuestion() As MsgBoxResult
        Return LanviVo.C_MssgBox.Meldung("SI-GL-22", LanviVo.ucMssgBoxTyp.SicherAbrech, "", "")
    End Function

    ''' <summary>
    ''' Shows the message of the given code as a Yes/No/Cancel question (F_A_T_KLR_LOHNARTEN's close asks SI-GL-22).
    ''' </summary>
    Public Function MsgBoxMeldung(ByVal pCode As String) As MsgBoxResult
        Return LanviVo.C_MssgBox.Meldung(pCode, LanviVo.ucMssgBoxTyp.SicherAbrech, "", "")
    End Function

End Module
