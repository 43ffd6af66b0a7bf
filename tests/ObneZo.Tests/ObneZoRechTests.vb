' Tests for the invoice form's customer block and its additional-text block. Each test inserts its
' rows through NewId, runs the control on the new invoice's id, then reads a nonpublic label by
' reflection and compares its text with the expected markup. NewId depends on the order of the
' inserts, since each later row refers to the ids returned before it.
Imports System.IO
Imports DorlaVex
Imports Xunit

''' <summary>
''' The invoice form's customer block (ucKunde) on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class ObneZoRechTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-rech-")
    End Sub

    ''' <summary>
    ''' Executes the insert, then takes the table name as the third space-separated word of the SQL
    ''' ("INSERT INTO ADR (..." gives "ADR") and returns MAX(ID) of that table. The SQL must
    ''' therefore begin with "INSERT INTO &lt;table&gt; " with single spaces.
    ''' </summary>
    Private Shared Function NewId(sql As String) As Integer
        C_Data.ExecuteSQL(sql)
        Return CInt(C_Data.Table("SELECT MAX(ID) FROM " & sql.Split(" "c)(2)).Rows(0)(0))
    End Function

    <Fact>
    Public Sub Kunde_ShowsTheCompanyOfTheInvoicesAclAndTheCustomerWithHisAccount()
        ' The company is the address of the invoice's top ACL; the customer has a creditor account only.
        Dim idMandant = NewId("INSERT INTO ADR (NAME, STRASSE, PLZ, ORT) VALUES ('Forstbetrieb Nord', 'Waldweg 2', '4020', 'Linz')")
        ' The customer points to this nation through ID_T_NATIONEN, so its name closes the block
        ' at 304.
        Dim idLand = NewId("INSERT INTO T_NATIONEN (KURZ_INTER, LANG) VALUES ('AT', 'Österreich')")
        Dim idKunde = NewId("INSERT INTO ADR (NUMMER, VORNAME, NAME, STRASSE, PLZ, ORT, ID_T_NATIONEN, FIBU_KREDITORKONTO) " &
                            "VALUES ('12345', 'Anna', 'Berger', 'Hauptstr. 1', '1010', 'Wien', " & idLand & ", '70001')")
        ' Only the top ACL carries the company address. The invoice's ACL at 295 has none and
        ' links up through ID_ACL_0, so the company is found one level above.
        Dim idAclTop = NewId("INSERT INTO ACL (KURZ, ACL, UNZULASSIG, ID_ADR) VALUES ('NORD', 'Nord', 0, " & idMandant & ")")
        Dim idAcl = NewId("INSERT INTO ACL (KURZ, ACL, UNZULASSIG, ID_ACL_0) VALUES ('NORD1', 'Revier 1', 0, " & idAclTop & ")")
        Dim idRech = NewId("INSERT INTO RECH_KOPF (ID_ACL, ID_ADR_KU) VALUES (" & idAcl & ", " & idKunde & ")")

        Using uc As New Global.ObneZo.ucKunde()
            uc.Run(idRech, "RECH_KOPF")

            ' The label is read by name through reflection, so renaming lcHtmlInfo breaks this
            ' test at run time rather than at compile time.
            Dim label = uc.GetType().GetProperty("lcHtmlInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(uc)
            Dim html = CType(label, DevExpress.XtraEditors.LabelControl).Text
            ' Only the start and the end are fixed; the text between "( " and " : 70001" is not
            ' checked.
            Assert.StartsWith("<size=-1><u>Forstbetrieb Nord * Waldweg 2 * 4020 Linz</u></size><br><br><b>12345 ( ", html)
            Assert.EndsWith(" : 70001 )<br>Anna Berger<br><br></b>Hauptstr. 1<br>1010 Wien<br>Österreich", html)
            Assert.Equal("Anna Berger", uc.KundeName)
        End Using
    End Sub

    <Fact>
    Public Sub Kunde_WithoutAnAddressInTheInvoicesAcl_ShowsNoCompany()
        ' No ACL level has an address: the customer is not taken for the company.
        Dim idKunde = NewId("INSERT INTO ADR (NUMMER, VORNAME, NAME) VALUES ('12345', 'Anna', 'Berger')")
        ' This ACL has neither an address nor a parent, so no level yields a company line.
        Dim idAcl = NewId("INSERT INTO ACL (KURZ, ACL, UNZULASSIG) VALUES ('SUED', 'Sued', 0)")
        Dim idRech = NewId("INSERT INTO RECH_KOPF (ID_ACL, ID_ADR_KU) VALUES (" & idAcl & ", " & idKunde & ")")

        Using uc As New Global.ObneZo.ucKunde()
            uc.Run(idRech, "RECH_KOPF")

            Dim label = uc.GetType().GetProperty("lcHtmlInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(uc)
            ' Without a company, the text begins directly with the line break and the customer's
            ' number.
            Assert.StartsWith("<br><b>12345<br>Anna Berger", CType(label, DevExpress.XtraEditors.LabelControl).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ZusTextInfo_ShowsTheInvoicesAdditionalText()
        C_Data.ExecuteSQL("ALTER TABLE RECH_KOPF ADD ZUS_TEXT1 NVARCHAR(255) NULL") ' the plain additional text the block reads
        Dim idRech = NewId("INSERT INTO RECH_KOPF (ID_ACL, ZUS_TEXT1) VALUES (1, 'Zahlbar sofort')")

        Using uc As New Global.ObneZo.ucZusText_info()
            uc.Run(idRech, True, "RECH_KOPF", 1)

            Dim label = uc.GetType().GetProperty("lcZusText_Info", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(uc)
            Assert.Equal("Zahlbar sofort", CType(label, DevExpress.XtraEditors.LabelControl).Text)
        End Using
    End Sub

End Class
