Partial Public Class F_Rech

    ''' <summary>The language to give the invoice's document in (JaldeRio.C_Language fills it).</summary>
    Private ReadOnly langComboTranslation As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}

End Class
