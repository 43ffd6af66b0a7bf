' Builds the SQL pieces for querying the MAILVERSAND table in the same three steps as the other
' generator classes. ComboTypArr lists the selectable column numbers, GetColumn maps a number to
' an expression and format, and GetFrom appends the join that expression needs. A set
' useNewGenerator flag routes calls to the Demo_ routines under module key VERSAND_MAIL.
Imports WfpNGgen
Imports DorlaVex
Imports WfpLocCore
Imports LanviVo
Imports LanreTo.C_AppSettings
Imports System.Collections.Generic
Imports JaldeRio

Namespace WfpNGgen

Public Class C_Gen_Mailversand
    Inherits C_GenOld

    ''' <summary>
    ''' Evaluated once when the class is first touched; only the option value 1 enables the Demo_
    ''' path.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = C_Optionen.GetNumber("DEMO_GENERATOR") = 1

    ''' <summary>
    ''' The shared field initializer runs before this body, so registration depends on the flag
    ''' value just read.
    ''' </summary>
    Shared Sub New()
        ' Modul frueh registrieren
        If useNewGenerator Then GenModuleRegistry.GetModule("VERSAND_MAIL", Nothing)
    End Sub

    Public Shared Sub ComboTypArr(ByRef pArrComboByRef(,) As String, ByVal pNodeTag As String)
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "VERSAND_MAIL")
            Exit Sub
        End If

        ' Loads two group headings, 3394 for the mail columns and 4712 for the invoice address
        ' columns.
        Dim dicColString As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "3394,4712", "")
        Dim colgrp As StringsColumn
        Dim colgrpRechnungsadresse As StringsColumn

        colgrp = dicColString("3394")
        colgrpRechnungsadresse = dicColString("4712")

        Dim dicColumnString As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, " 60, 61, 62, 63, 90,91,192,947,721,1806,1132,3393,1134,3392,1135,1133,1136,3381,3376,3390,3391,3384,3383,3388,3387,3389,3382,3380,3379,3386,3385,1130,3378,3377,3373,3375,3374,1131,3395,4713,4719,1000,1003,1004,1006,1007", "")

        ' Column numbers are not contiguous; each must match a GetColumn case, or that entry
        ' yields an empty expression.
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), colgrp, False)
        Addlv(pArrComboByRef, 3, dicColumnString("90"), colgrp, False)
        Addlv(pArrComboByRef, 4, dicColumnString("947"), colgrp, False)
        Addlv(pArrComboByRef, 5, dicColumnString("3383"), colgrp, False)
        Addlv(pArrComboByRef, 6, dicColumnString("192"), colgrp, False)
        Addlv(pArrComboByRef, 10, dicColumnString("1806"), colgrp, False)
        Addlv(pArrComboByRef, 12, dicColumnString("3387"), colgrp, False)
        Addlv(pArrComboByRef, 13, dicColumnString("3389"), colgrp, False)
        Addlv(pArrComboByRef, 14, dicColumnString("3385"), colgrp, False)
        Addlv(pArrComboByRef, 15, dicColumnString("1132"), colgrp, False)
        Addlv(pArrComboByRef, 16, dicColumnString("1133"), colgrp, False)
        Addlv(pArrComboByRef, 17, dicColumnString("1134"), colgrp, False)
        Addlv(pArrComboByRef, 18, dicColumnString("1135"), colgrp, False)
        Addlv(pArrComboByRef, 19, dicColumnString("3395"), colgrp, False)
        Addlv(pArrComboByRef, 20, dicColumnString("4719"), colgrp, False)
        Addlv(pArrComboByRef, 21, dicColumnString("3392"), colgrp, False)
        Addlv(pArrComboByRef, 22, dicColumnString("3393"), colgrp, False)
        Addlv(pArrComboByRef, 23, dicColumnString("4713"), colgrp, False)

        '' Rechnungsadresse
        Addlv(pArrComboByRef, 30, dicColumnString("1000"), colgrpRechnungsadresse, False)
        ' Entries 30 to 34 sit under the second heading, and GetFrom supplies one ADR join for all
        ' of them.
        Addlv(pArrComboByRef, 31, dicColumnString("1003"), colgrpRechnungsadresse, False)
        Addlv(pArrComboByRef, 32, dicColumnString("1004"), colgrpRechnungsadresse, False)
        Addlv(pArrComboByRef, 33, dicColumnString("1006"), colgrpRechnungsadresse, False)
        Addlv(pArrComboByRef, 34, dicColumnString("1007"), colgrpRechnungsadresse, False)
    End Sub

    Public Shared Function GetColumn(ByVal pTyp As String, _
       ByVal pId As Integer, _
       ByVal pAgregate As Boolean, _
       ByVal pInGroupBy As Boolean, _
       ByRef pstrFormatByRef As String, _
       ByRef pstrAgregateByRef As String) As String

        C_Loc.LoadColString(0, "1294,1295", "")

        ' Outputs are reset so that unmatched IDs return empty values.
        GetColumn = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        If useNewGenerator Then
            Dim strResult As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            ' A non-empty demo answer is returned; an empty one falls back to the cases below.
            If strResult <> "" Then Return strResult
        End If

        Select Case pId
            Case 1 ' ID
                GetColumn = "MAILVERSAND.ID"
                pstrFormatByRef = "0x"
            Case 3 ' Mandant
                GetColumn = "ACL.KURZ"
            Case 4
                GetColumn = "ACL.LANG"
            Case 5
                GetColumn = "MAILVERSAND.DATUM"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 6
                GetColumn = "USERS.KURZ"
            Case 10 ' Modul
                GetColumn = "MAILVERSAND.MODUL"
            Case 11
                GetColumn = "MAILVERSAND.DATUM_SENDEN_START"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 12
                GetColumn = "MAILVERSAND.DATUM_FEHLER"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 13
                GetColumn = "MAILVERSAND.FEHLER"
            Case 14
                GetColumn = "MAILVERSAND.DATUM_ERFOLGREICH_VERSANDT"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 15
                GetColumn = "MAILVERSAND.AN"
            Case 16
                GetColumn = "MAILVERSAND.CC"
            Case 17
                GetColumn = "MAILVERSAND.BCC"
            Case 18
                GetColumn = "MAILVERSAND.BETREFF"
            Case 19
                GetColumn = "MAILVERSAND.INHALT_TEXT"
            Case 20
                GetColumn = "MAILVERSAND.IST_EMAIL"
            Case 21
                GetColumn = "MAILVERSAND.BEMERKUNG_INTERN"
            Case 22 ' angehaengte Dateien
                ' ANZAHL comes from the counting subquery that GetFrom joins for ID 22; a mail
                ' with no documents gets NULL because the join is LEFT.
                GetColumn = "MAIL_DOC.ANZAHL"
                pstrFormatByRef = "0"
            Case 23
                GetColumn = "MAILVERSAND.DATUM_DRUCK_INTERN"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
                '        Rechnungsadresse
            Case 30
                ' Converts the address number to NUMERIC, so comparisons on this column are
                ' numeric rather than textual.
                GetColumn = "CONVERT(NUMERIC,ADR.NUMMER)"
            Case 31
                GetColumn = "ADR.KURZBEZEICHNUNG"
            Case 32
                GetColumn = "ADR.FIRMA"
            Case 33
                GetColumn = "ADR.VORNAME"
            Case 34
                GetColumn = "ADR.NAME"
        End Select
    End Function    ' GetColumn

    Public Shared Function GetFrom(ByVal pTyp As String, _
          ByVal pId As Integer, _
          ByVal pStrFrom As String, _
          ByRef pBasicTableByRef As String) As String
        Dim rebuild As Boolean
        Dim strJoin As String = ""
        ' Set before the demo check so the caller always receives the base table name.
        pBasicTableByRef = "MAILVERSAND"

        If useNewGenerator Then
            Dim strResult As String = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If strResult <> "" Then Return strResult
        End If

        Select Case pId
            Case 3, 4 ' ACL
                strJoin = " LEFT JOIN ACL  ON ACL.ID = MAILVERSAND.ID_ACL "
            Case 6 ' Benutzer
                strJoin = " LEFT JOIN USERS ON USERS.ID = MAILVERSAND.ID_USERS "
                ' je nach Bedarf weiterer Criteria Typ anlegen
            Case 22
                ' Counts MAILVERSAND_DOKUMENTE rows per mail in a derived table aliased MAIL_DOC,
                ' so each mail row joins at most one count row and is not multiplied.
                strJoin = " LEFT JOIN ( SELECT COUNT(ID) ANZAHL, MAILVERSAND_DOKUMENTE.ID_MAILVERSAND FROM   MAILVERSAND_DOKUMENTE GROUP BY MAILVERSAND_DOKUMENTE.ID_MAILVERSAND ) MAIL_DOC ON MAIL_DOC.ID_MAILVERSAND = MAILVERSAND.ID "
            Case 30, 31, 32, 33, 34
                ' IDs 30 to 34 share this exact text, so once one of them has added it, the
                ' duplicate check below skips it for the others.
                strJoin = " LEFT JOIN ADR ON ADR.ID = MAILVERSAND.ID_ADR "
        End Select

        If pStrFrom = "" Then
            pStrFrom = pBasicTableByRef
        End If

        If rebuild Then
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strJoin, vbBinaryCompare) = 0, strJoin, "")
        Else
            ' The join is appended only when its exact text is not already present, compared
            ' case-sensitively; an empty strJoin is found at position 1, so IDs without a join
            ' leave pStrFrom unchanged.
            GetFrom = pStrFrom & If(InStr(pStrFrom, strJoin, vbBinaryCompare) = 0, strJoin, "")
        End If
    End Function    ' GetFrom
End Class
End Namespace
