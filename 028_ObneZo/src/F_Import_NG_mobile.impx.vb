Imports LanviVo

Partial Public Class F_Import_NG_mobile

    ' The message kinds this form passes: hints as information boxes, errors as error boxes.
    Private Const g_ucMssgBoxTyp_Hinweis As ucMssgBoxTyp = ucMssgBoxTyp.Hinweis
    Private Const g_ucMssgBoxTyp_Fehler As ucMssgBoxTyp = ucMssgBoxTyp.Fehler

End Class
