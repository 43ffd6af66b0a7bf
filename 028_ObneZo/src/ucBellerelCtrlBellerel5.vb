' Declares an empty public class under options requiring declarations, forbidding implicit
' narrowing conversions and allowing inferred local types.
Option Explicit On
Option Strict On
Option Infer On
Imports LanviVo
Imports CalbeTra

Public Class ucBellerelCtrlBellerel5
    ' =============================================================================
    '   Klasse:     ucBellerelCtrlBellerel5
    ' =============================================================================

End Class
