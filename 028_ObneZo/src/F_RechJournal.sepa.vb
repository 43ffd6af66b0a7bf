' Builds SEPA credit transfer XML files (pain.001) from a DataTable with one payment per row, in
' two schema variants, and writes each with XmlSerializer to the given path. Both walk the rows in
' order and open a new payment block whenever DATUM differs from the previous row, so equal dates
' must be adjacent. Debtor name, IBAN and BIC come from form fields. The execution date is the
' form's date when bsiAusfuhrungsdatum is checked, otherwise the block's DATUM. The first variant
' takes its header control sum from the caller. The second adds up counts and sums itself and
' buffers each block's transactions until the block closes.
Imports System.IO
Imports System.Xml.Serialization
Imports CalbeTra

Partial Public Class F_RechJournal

    ''' <summary>
    ''' Writes a pain.001.002.03 file with one payment block per run of equal DATUM (rows sorted by
    ''' DATUM, table not empty). The header's control sum is pKontrollSummeBeitraege.
    ''' </summary>
    Private Function SepaAbrech_001_002_03(ByVal pXmlName As String, ByRef pDtByRef As DataTable, ByVal pKontrollSummeBeitraege As Double) As Boolean
        ' MsgId joins the first and last row's ADRNR, so ADRNR 12 and 48 give "1248". Rows(0)
        ' throws when the table is empty.
        Dim xmlFile = New pain_001_002_03.Document() With {
            .CstmrCdtTrfInitn = New pain_001_002_03.CustomerCreditTransferInitiationV03() With {
                .GrpHdr = New pain_001_002_03.GroupHeaderSCT() With {
                    .MsgId = pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString,
                    .CreDtTm = Now.ToString("yyyy-MM-ddTHH\:mm\:ss"),
                    .NbOfTxs = pDtByRef.Rows.Count,
                    .CtrlSumSpecified = True,
                    .CtrlSum = CDec(c_format.to_string(pKontrollSummeBeitraege, "0.00")),
                    .InitgPty = New pain_001_002_03.PartyIdentificationSEPA1() With {.Nm = uchMandant.ValueLong}
                }
            }
        }
        For iIdx1 As Integer = 0 To pDtByRef.Rows.Count - 1
            Dim dr As DataRow = pDtByRef.Rows(iIdx1)
            ' Only a change from the previous row starts a block, so dates A, A, B give two
            ' blocks, opened at indexes 0 and 2.
            If iIdx1 = 0 OrElse pDtByRef.Rows(iIdx1 - 1)("DATUM") <> dr("DATUM") Then
                ' PmtInfId ends with the index of the row that opens the block, so with MsgId
                ' "1248" a block opened at row 2 gets "D0012482". This keeps block IDs distinct
                ' within one file.
                xmlFile.CstmrCdtTrfInitn.PmtInf.Add(New pain_001_002_03.PaymentInstructionInformationSCT With {
                     .PmtInfId = "D00" + pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString & iIdx1.ToString,
                     .PmtMtd = pain_001_002_03.PaymentMethodSCTCode.TRF,
                     .PmtTpInf = New pain_001_002_03.PaymentTypeInformationSCT1 With {.SvcLvl = New pain_001_002_03.ServiceLevelSEPA With {.Cd = "SEPA"}},
                     .ReqdExctnDt = If(bsiAusfuhrungsdatum.Checked, ucdEinzugsdatum.ValueDate, dr("DATUM")),
                     .Dbtr = New pain_001_002_03.PartyIdentificationSEPA2 With {.Nm = KontoInHaber},
                     .DbtrAcct = New pain_001_002_03.CashAccountSEPA1 With {.Id = New pain_001_002_03.AccountIdentificationSEPA With {.IBAN = uctIBAN.Value.Replace(" ", "")}},
                     .DbtrAgt = New pain_001_002_03.BranchAndFinancialInstitutionIdentificationSEPA3 With {.FinInstnId = New pain_001_002_03.FinancialInstitutionIdentificationSEPA3 With {.BIC = uctBIC.Value}}
                 })
            End If
            Dim ctifi As New pain_001_002_03.CreditTransferTransactionInformationSCT
            ctifi.PmtId = New pain_001_002_03.PaymentIdentificationSEPA With {.EndToEndId = "NOTPROVIDED"}
            ' The amount goes through the "0.00" format before CDec. The header sum is never
            ' derived from these values; it comes only from pKontrollSummeBeitraege.
            ctifi.Amt = New pain_001_002_03.AmountTypeSEPA With {.InstdAmt = New pain_001_002_03.ActiveOrHistoricCurrencyAndAmountSEPA With {.Ccy = "EUR", .Value = CDec(c_format.to_string(dr("BETRAG_BANKEINZUG"), "0.00"))}}
            ' An empty BIC is sent as NOTPROVIDED instead of an empty element.
            ctifi.CdtrAgt = New pain_001_002_03.BranchAndFinancialInstitutionIdentificationSEPA1 With {.FinInstnId = New pain_001_002_03.FinancialInstitutionIdentificationSEPA1 With {.BIC = If(dr("BIC").ToString = "", "NOTPROVIDED", dr("BIC").ToString)}}
            ctifi.Cdtr = New pain_001_002_03.PartyIdentificationSEPA2 With {.Nm = dr("KONTOINHABER")}
            ctifi.CdtrAcct = New pain_001_002_03.CashAccountSEPA2 With {.Id = New pain_001_002_03.AccountIdentificationSEPA With {.IBAN = dr("IBAN").ToString.Replace(" ", "")}}
            ' With no VERWENDUNGSZWECK the text falls back to document number and ADRNR.
            ' Ampersands become spaces, and Left cuts the text to 140 characters.
            ctifi.RmtInf = New pain_001_002_03.RemittanceInformationSEPA1Choice With {
                .Ustrd = Microsoft.VisualBasic.Left(IIf(dr("VERWENDUNGSZWECK").ToString = "", "BelegNr.:" & dr("NUMMER").ToString & " KNr.:" & dr("ADRNR").ToString, dr("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)}
            ' Blocks are only ever appended, so Last is the block this row belongs to.
            xmlFile.CstmrCdtTrfInitn.PmtInf.Last.CdtTrfTxInf.Add(ctifi)
        Next

        ' The StreamWriter replaces any existing file at pXmlName, and Using closes it even if
        ' serialization throws.
        Using writer As New StreamWriter(pXmlName)
            Dim serializer As New XmlSerializer(GetType(pain_001_002_03.Document))
            serializer.Serialize(writer, xmlFile)
        End Using

        ' True is returned on every path that gets here; errors surface as exceptions.
        Return True
    End Function

    ''' <summary>
    ''' Writes the GBIC_3 variant of pain.001.001.03: one payment block per run of equal DATUM (rows
    ''' sorted by DATUM, table not empty); counts and sums of the header and each block are added up
    ''' from the rounded amounts.
    ''' </summary>
    Private Function SepaAbrech_001_001_03_GBIC_3(ByVal pXmlName As String, ByRef pDtByRef As DataTable) As Boolean
        ' NbOfTxs is a string in this schema, so it starts as "0" and is incremented through CInt
        ' below.
        Dim grpHdr1 As New pain_001_001_03_GBIC_3.GroupHeader32() With {
            .MsgId = pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString,
            .CreDtTm = Now.ToString("yyyy-MM-ddTHH\:mm\:ss"),
            .NbOfTxs = "0",
            .CtrlSum = 0,
            .CtrlSumSpecified = True,
            .InitgPty = New pain_001_001_03_GBIC_3.PartyIdentification32() With {.Nm = uchMandant.ValueLong}
        }

        Dim pmtInf As New List(Of pain_001_001_03_GBIC_3.PaymentInstructionInformation3)
        ' Holds the transactions of the currently open block until its last row is reached.
        Dim txInf As New List(Of pain_001_001_03_GBIC_3.CreditTransferTransactionInformation10)
        For iIdx1 As Integer = 0 To pDtByRef.Rows.Count - 1
            Dim dr As DataRow = pDtByRef.Rows(iIdx1)
            If iIdx1 = 0 OrElse pDtByRef.Rows(iIdx1 - 1)("DATUM") <> dr("DATUM") Then
                pmtInf.Add(New pain_001_001_03_GBIC_3.PaymentInstructionInformation3 With {
                         .PmtInfId = "D00" + pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString & iIdx1.ToString,
                         .PmtMtd = pain_001_001_03_GBIC_3.PaymentMethod3Code.TRF,
                         .NbOfTxs = "0",
                         .CtrlSum = 0,
                         .CtrlSumSpecified = True,
                         .ReqdExctnDt = If(bsiAusfuhrungsdatum.Checked, ucdEinzugsdatum.ValueDate, dr("DATUM")),
                         .Dbtr = New pain_001_001_03_GBIC_3.PartyIdentification32 With {.Nm = KontoInHaber},
                         .DbtrAcct = New pain_001_001_03_GBIC_3.CashAccount16 With {.Id = New pain_001_001_03_GBIC_3.AccountIdentification4Choice With {.Item = uctIBAN.Value.Replace(" ", "")}},
                         .DbtrAgt = New pain_001_001_03_GBIC_3.BranchAndFinancialInstitutionIdentification4 With {.FinInstnId = New pain_001_001_03_GBIC_3.FinancialInstitutionIdentification7 With {.Item = uctBIC.Value}}
                     })
            End If
            ' The amount is rounded once and reused for the transaction and both sums, so the
            ' header and block totals always equal the written amounts.
            Dim betrag As Decimal = CDec(c_format.to_string(dr("BETRAG_BANKEINZUG"), "0.00"))
            ' Rows of 10.00 and 5.50 on one date end with that block at NbOfTxs "2" and CtrlSum
            ' 15.50, and the header grows by the same amounts.
            grpHdr1.NbOfTxs = CInt(grpHdr1.NbOfTxs) + 1
            grpHdr1.CtrlSum += betrag
            With pmtInf.Last
                .NbOfTxs = CInt(.NbOfTxs) + 1
                .CtrlSum += betrag
            End With
            ' Unlike the other variant, an empty VERWENDUNGSZWECK falls back to NUMMER alone.
            txInf.Add(New pain_001_001_03_GBIC_3.CreditTransferTransactionInformation10 With {
                .PmtId = New pain_001_001_03_GBIC_3.PaymentIdentification1 With {.EndToEndId = "NOTPROVIDED"},
                .Amt = New pain_001_001_03_GBIC_3.AmountType3Choice With {.Item = New pain_001_001_03_GBIC_3.ActiveOrHistoricCurrencyAndAmount With {.Ccy = "EUR", .Value = betrag}},
                .CdtrAgt = New pain_001_001_03_GBIC_3.BranchAndFinancialInstitutionIdentification4 With {.FinInstnId = New pain_001_001_03_GBIC_3.FinancialInstitutionIdentification7 With {.Item = If(dr("BIC").ToString = "", "NOTPROVIDED", dr("BIC").ToString)}},
                .Cdtr = New pain_001_001_03_GBIC_3.PartyIdentification32 With {.Nm = dr("KONTOINHABER").ToString},
                .CdtrAcct = New pain_001_001_03_GBIC_3.CashAccount16 With {.Id = New pain_001_001_03_GBIC_3.AccountIdentification4Choice With {.Item = dr("IBAN").ToString.Replace(" ", "")}},
                .RmtInf = New pain_001_001_03_GBIC_3.RemittanceInformation5 With {
                    .Ustrd = New String() {Microsoft.VisualBasic.Left(IIf(dr("VERWENDUNGSZWECK").ToString = "", dr("NUMMER").ToString, dr("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)}}
            })
            ' The last row of a date closes its block.
            If iIdx1 = pDtByRef.Rows.Count - 1 OrElse pDtByRef.Rows(iIdx1 + 1)("DATUM") <> dr("DATUM") Then
                ' ToArray copies the buffer, so clearing it next leaves the closed block's
                ' transactions intact.
                pmtInf.Last.CdtTrfTxInf = txInf.ToArray()
                txInf.Clear()
            End If
        Next

        ' The document is assembled only after the loop, once every block has its transaction
        ' array and final totals.
        Dim xmlFile = New pain_001_001_03_GBIC_3.Document() With {
            .CstmrCdtTrfInitn = New pain_001_001_03_GBIC_3.CustomerCreditTransferInitiationV03() With {
                .GrpHdr = grpHdr1,
                .PmtInf = pmtInf.ToArray()
            }
        }

        Using writer As New StreamWriter(pXmlName)
            Dim serializer As New XmlSerializer(GetType(pain_001_001_03_GBIC_3.Document))
            serializer.Serialize(writer, xmlFile)
        End Using

        Return True
    End Function
End Class
