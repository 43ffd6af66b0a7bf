Namespace Global.RalnoZo

    ''' <summary>
    ''' The return codes of Gen.GenXML, by the names 028's invoice export (C_Rech) tests them with.
    ''' </summary>
    Public Enum eGenCheck
        IsNot_Warning = 1
        uid_isempty = 2
        CalculationError = 3
        Error_Prod = 8
        CriticalError_Prod = 9
        attachment_Error = 10
    End Enum

End Namespace
