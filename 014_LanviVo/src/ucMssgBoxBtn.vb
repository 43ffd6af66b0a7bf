''' <summary>
''' Buttons of a message box, added to its kind (ucMssgBoxTyp) as the main window (028 F_Main_Ribb) does:
''' "ucMssgBoxTyp.vbExclamation + ucMssgBoxBtn.OK". OK adds nothing: the kind's own buttons.
''' </summary>
Public Enum ucMssgBoxBtn
    OK = 0
End Enum
