' Declares a public class ucBellerelCtrlBellerel6 with no members, under strict conversion and
' explicit declaration options.
Option Explicit On
Option Strict On
Option Infer On
Imports LanviVo
Imports CalbeTra

Public Class ucBellerelCtrlBellerel6

End Class
