Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Partial Public Class ucText
    'Event Handling für ValueEditChanged
    'Event Handling für ValueChanged
    'Event Handling für ValuePressCtrl
    'Event Handling für ValuePressEnter
    'Event Handling für ValuePressTab
    'Event Handling für ValueKeyPress







    ''' <summary>
    ''' This is true only for the one listed product name. It keeps copy available on read-only
    ''' fields and stops focus being moved away from them.
    ''' </summary>
    Private Function GALBEVIKCopyContent() As Boolean
        Select Case Application.ProductName
            Case "VallevelProGALBEVIK"
                'Datenweitergabe für Bearbeiten möglich?
                Return True
            Case Else
                Return False
        End Select
    End Function















    'übertragen aus ucCheckbox, da allgemeiner Standard








    ' Wie bei Enter muss der Schalter hier umgelegt werden




    '20080327: Fonts entfernt, da Probleme im 64-Bit Betrieb
    '20110915:  font_bold_underline hinzugefügt


    '20110211:  Focus auf Speichern setzen
    '20120319:  sonst springt der Cursor nach dem Focus auf Lbl(Header) auch danach, wo man dann Eingaben streaming macht






End Class
