' Message box kinds as hex values; the default-button values use higher bits than the others.
Imports DevExpress.Utils.Svg
Imports MidetorControlLib
Imports MidetorLoc

Public Enum ucMssgBoxTyp
  Fehler = &H10
  Info = &H40
  Sicher = &H4
  SicherAbrech = &H3
  DefaultButtonNo = &H100
  DefaultButtonCancel = &H200
End Enum
