' Declares a public class with no members in this declaration.
Imports ObraBex

Public Class ucHabCtrlKopfFreiRel

End Class
