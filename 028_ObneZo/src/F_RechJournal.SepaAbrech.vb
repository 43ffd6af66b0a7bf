' Builds SEPA credit-transfer XML files in three pain.001 schema variants from a DataTable of
' payments, and writes each one with XmlSerializer to the given path. Each function reads the rows
' in table order and starts a new payment-instruction block whenever DATUM differs from the
' previous row. It then adds one transaction per row to the current block. All three functions
' read the debtor name, IBAN, BIC, initiating party and the optional fixed execution date from the
' same form members: KontoInHaber, uctIBAN, uctBIC, uchMandant, bsiAusfuhrungsdatum and
' ucdEinzugsdatum. The 03 variant takes its header control sum from the caller, while the two 09
' variants add up counts and amounts themselves as they go.
Imports System.IO
Imports System.Xml.Serialization
Imports CalbeTra

Partial Public Class F_RechJournal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "SEPA Überweisung-Datei erstellen"
    ''' <summary>
    ''' Writes a pain.001.001.03 file. It needs at least one row, because the message and block IDs
    ''' read the first and last rows. Rows must be ordered by DATUM for each date to land in one
    ''' block; unsorted dates produce several blocks with the same date. It returns True once the
    ''' file is written, and any exception from conversion or writing propagates instead of
    ''' returning False.
    ''' </summary>
    Private Function SepaAbrech_001_001_03_004(ByVal pXmlName As String, ByRef pDtByRef As DataTable, ByVal pKontrollSummeBeitraege As Double) As Boolean
        Dim bErfolg As Boolean = False

        ' MsgId joins the first and last ADRNR, so 100 and 250 give "100250". NbOfTxs is the row
        ' count, and CtrlSum is the caller's total formatted with two decimals; it is not checked
        ' against the row amounts. The time stamp escapes ':' and '.' so they stay literal instead
        ' of being replaced by culture separators.
        Dim xmlFile = New pain_001_001_03_004.Document() With {
            .CstmrCdtTrfInitn = New pain_001_001_03_004.AtCustomerCreditTransferInitiationV03() With {
                .GrpHdr = New pain_001_001_03_004.GroupHeader32() With {
                    .MsgId = pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString,
                    .CreDtTm = Now.ToString("yyyy-MM-ddTHH\:mm\:ss\.fffzzz"),
                    .NbOfTxs = pDtByRef.Rows.Count,
                    .CtrlSumSpecified = True,
                    .CtrlSum = CDec(c_format.to_string(pKontrollSummeBeitraege, "0.00")),
                    .InitgPty = New pain_001_001_03_004.PartyIdentification32() With {.Nm = uchMandant.ValueLong}
                }
            }
        }
        For iIdx1 As Integer = 0 To pDtByRef.Rows.Count - 1
            Dim dr As DataRow = pDtByRef.Rows(iIdx1)
            ' A block boundary is any change of DATUM from the previous row. With dates A, A, B,
            ' rows 0 and 1 share one block and row 2 opens a second.
            If iIdx1 = 0 OrElse pDtByRef.Rows(iIdx1 - 1)("DATUM") <> dr("DATUM") Then
                ' PmtInfId appends the index of the block's first row, so "D00" & "100250" & "2"
                ' gives "D001002502", and each block gets a different ID within one message. When
                ' bsiAusfuhrungsdatum is checked, every block gets ucdEinzugsdatum as its
                ' execution date, so blocks split by DATUM still share one date.
                xmlFile.CstmrCdtTrfInitn.PmtInf.Add(New pain_001_001_03_004.PaymentInstructionInformation3 With {
                     .PmtInfId = "D00" + pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString & iIdx1.ToString,
                     .PmtMtd = pain_001_001_03_004.PaymentMethod3Code.Trf,
                     .PmtTpInf = New pain_001_001_03_004.PaymentTypeInformation19 With {.SvcLvl = New pain_001_001_03_004.ServiceLevel8Choice With {.Cd = "SEPA"}},
                     .ReqdExctnDt = If(bsiAusfuhrungsdatum.Checked, ucdEinzugsdatum.ValueDate, dr("DATUM")),
                     .Dbtr = New pain_001_001_03_004.PartyIdentification32 With {.Nm = KontoInHaber},
                     .DbtrAcct = New pain_001_001_03_004.CashAccount16 With {.Id = New pain_001_001_03_004.AccountIdentification4Choice With {.Iban = uctIBAN.Value.Replace(" ", "")}},
                     .DbtrAgt = New pain_001_001_03_004.BranchAndFinancialInstitutionIdentification4 With {.FinInstnId = New pain_001_001_03_004.FinancialInstitutionIdentification7 With {.Bic = uctBIC.Value}}
                 })
            End If
            ' Transactions always go into the most recently added block, which is the block for
            ' the current row's run of equal dates.
            Dim cdtTrfTxInf As System.Collections.ObjectModel.Collection(Of pain_001_001_03_004.CreditTransferTransactionInformation10) = xmlFile.CstmrCdtTrfInitn.PmtInf.Last.CdtTrfTxInf
            Dim ctifi As New pain_001_001_03_004.CreditTransferTransactionInformation10
            ctifi.PmtId = New pain_001_001_03_004.PaymentIdentification1 With {.EndToEndId = "NOTPROVIDED"}
            ' The amount is formatted with pattern 0.00 and converted back to Decimal, so it
            ' carries two decimals; the currency is fixed to EUR.
            ctifi.Amt = New pain_001_001_03_004.AmountType3Choice With {.InstdAmt = New pain_001_001_03_004.ActiveOrHistoricCurrencyAndAmount With {.Ccy = "EUR", .Value = CDec(c_format.to_string(dr("BETRAG_BANKEINZUG"), "0.00"))}}
            ctifi.CdtrAcct = New pain_001_001_03_004.CashAccount16 With {.Id = New pain_001_001_03_004.AccountIdentification4Choice With {.Iban = dr("IBAN").ToString.Replace(" ", "")}}
            ' An empty BIC becomes the literal NOTPROVIDED. Creditor and debtor IBANs have their
            ' spaces stripped.
            ctifi.CdtrAgt = New pain_001_001_03_004.BranchAndFinancialInstitutionIdentification4 With {.FinInstnId = New pain_001_001_03_004.FinancialInstitutionIdentification7 With {.Bic = If(dr("BIC").ToString = "", "NOTPROVIDED", dr("BIC").ToString)}}
            ctifi.Cdtr = New pain_001_001_03_004.PartyIdentification32 With {.Nm = dr("KONTOINHABER")}
            Dim rI As New pain_001_001_03_004.RemittanceInformation5
            With rI
                Dim colDetails As New System.Collections.ObjectModel.Collection(Of String)
                ' When VERWENDUNGSZWECK is empty, the remittance text falls back to
                ' "BelegNr.:<NUMMER> KNr.:<ADRNR>", for example "BelegNr.:4711 KNr.:12". Any '&'
                ' becomes a space, and the result is cut to 140 characters.
                colDetails.Add(Microsoft.VisualBasic.Left(IIf(dr("VERWENDUNGSZWECK").ToString = "", "BelegNr.:" & dr("NUMMER").ToString & " KNr.:" & dr("ADRNR").ToString, dr("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140))
                .Ustrd = colDetails
            End With
            ctifi.RmtInf = rI

            cdtTrfTxInf.Add(ctifi)
        Next

        ' The StreamWriter creates or overwrites pXmlName, and Using closes it even if
        ' serialization throws; bErfolg becomes True only after this block.
        Using writer As New StreamWriter(pXmlName)
            Dim serializer As New XmlSerializer(GetType(pain_001_001_03_004.Document))
            serializer.Serialize(writer, xmlFile)
        End Using

        bErfolg = True

        Return bErfolg
    End Function
    ''' <summary>
    ''' Writes a pain.001.001.09 file in the GBIC_5 type set, using arrays instead of collections.
    ''' It has the same preconditions as the 03 variant: at least one row, with rows ordered by
    ''' DATUM. Unlike that variant, the header and each block start NbOfTxs and CtrlSum at zero and
    ''' add to them row by row.
    ''' </summary>
    Private Function SepaAbrech_001_001_09_GBIC_5(ByVal pXmlName As String, ByRef pDtByRef As DataTable) As Boolean
        Dim bErfolg As Boolean = False

        Dim grpHdr1 As New pain_001_001_09_GBIC_5.GroupHeader85() With {
            .MsgId = pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString,
            .CreDtTm = Now.ToString("yyyy-MM-ddTHH\:mm\:ss\.fffzzz"),
            .NbOfTxs = 0,
            .CtrlSum = 0,
            .CtrlSumSpecified = True,
            .InitgPty = New pain_001_001_09_GBIC_5.PartyIdentification135() With {.Nm = uchMandant.ValueLong}
        }

        ' Both arrays start with one slot. The block array grows only on a date change after the
        ' first row. The transaction array grows for each further row of the same date and is
        ' replaced by a fresh one-slot array when a block closes.
        Dim aCustomerCreditTransferInitiationV09(0) As pain_001_001_09_GBIC_5.PaymentInstruction30
        Dim aCreditTransferTransaction34(0) As pain_001_001_09_GBIC_5.CreditTransferTransaction34
        For iIdx1 As Integer = 0 To pDtByRef.Rows.Count - 1
            Dim dr As DataRow = pDtByRef.Rows(iIdx1)
            If iIdx1 = 0 OrElse pDtByRef.Rows(iIdx1 - 1)("DATUM") <> dr("DATUM") Then
                ' iIdx1 is converted to Boolean, so this grows the array for every block except
                ' the first, which fills the initial slot 0.
                If iIdx1 Then ReDim Preserve aCustomerCreditTransferInitiationV09(UBound(aCustomerCreditTransferInitiationV09) + 1)
                aCustomerCreditTransferInitiationV09(UBound(aCustomerCreditTransferInitiationV09)) = New pain_001_001_09_GBIC_5.PaymentInstruction30 With {
                         .PmtInfId = "D00" + pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString & iIdx1.ToString,
                         .PmtMtd = pain_001_001_09_GBIC_5.PaymentMethod3Code.TRF,
                         .ReqdExctnDt = New pain_001_001_09_GBIC_5.DateAndDateTime2Choice With {.Item = If(bsiAusfuhrungsdatum.Checked, ucdEinzugsdatum.ValueDate, dr("DATUM"))},
                         .Dbtr = New pain_001_001_09_GBIC_5.PartyIdentification135 With {.Nm = KontoInHaber},
                         .DbtrAcct = New pain_001_001_09_GBIC_5.CashAccount38 With {.Id = New pain_001_001_09_GBIC_5.AccountIdentification4Choice With {.Item = uctIBAN.Value.Replace(" ", "")}},
                         .DbtrAgt = New pain_001_001_09_GBIC_5.BranchAndFinancialInstitutionIdentification6 With {.FinInstnId = New pain_001_001_09_GBIC_5.FinancialInstitutionIdentification18 With {.Item = uctBIC.Value}},
                         .CtrlSum = 0,
                         .CtrlSumSpecified = True,
                         .NbOfTxs = "0"
                     }
            Else
                ' When the row has the same date as the previous one, a slot is added for this
                ' transaction. A new block needs no growth, because the array was reset to one
                ' slot when the previous block closed.
                ReDim Preserve aCreditTransferTransaction34(UBound(aCreditTransferTransaction34) + 1)
            End If
            aCreditTransferTransaction34(UBound(aCreditTransferTransaction34)) = New pain_001_001_09_GBIC_5.CreditTransferTransaction34
            Dim betrag As Decimal = CDec(c_format.to_string(dr("BETRAG_BANKEINZUG"), "0.00"))
            ' NbOfTxs is converted to a number, incremented and stored back. The header and the
            ' current block both count and sum every row, so amounts of 10.00 and 5.50 on one date
            ' leave both at 2 and 15.50.
            grpHdr1.NbOfTxs = CInt(grpHdr1.NbOfTxs) + 1
            grpHdr1.CtrlSum += betrag
            With aCustomerCreditTransferInitiationV09(UBound(aCustomerCreditTransferInitiationV09))
                .NbOfTxs = CInt(.NbOfTxs) + 1
                .CtrlSum += betrag
            End With
            With aCreditTransferTransaction34(UBound(aCreditTransferTransaction34))
                .PmtId = New pain_001_001_09_GBIC_5.PaymentIdentification6 With {.EndToEndId = "NOTPROVIDED"}
                .Amt = New pain_001_001_09_GBIC_5.AmountType4Choice With {.Item = New pain_001_001_09_GBIC_5.ActiveOrHistoricCurrencyAndAmount With {.Ccy = "EUR", .Value = betrag}}
                .CdtrAcct = New pain_001_001_09_GBIC_5.CashAccount38 With {.Id = New pain_001_001_09_GBIC_5.AccountIdentification4Choice With {.Item = dr("IBAN").ToString.Replace(" ", "")}}
                ' An empty BIC becomes NOTPROVIDED.
                .CdtrAgt = New pain_001_001_09_GBIC_5.BranchAndFinancialInstitutionIdentification6 With {.FinInstnId = New pain_001_001_09_GBIC_5.FinancialInstitutionIdentification18 With {.Item = If(dr("BIC").ToString = "", "NOTPROVIDED", dr("BIC").ToString)}}
                .Cdtr = New pain_001_001_09_GBIC_5.PartyIdentification135 With {.Nm = dr("KONTOINHABER")}
                Dim rI As New pain_001_001_09_GBIC_5.RemittanceInformation16
                With rI
                    ' The remittance text falls back to the bare NUMMER, without the prefixes used
                    ' in the 03 variant. Any '&' becomes a space, and the text is cut to 140
                    ' characters.
                    .Ustrd = New String() {Microsoft.VisualBasic.Left(IIf(dr("VERWENDUNGSZWECK").ToString = "", dr("NUMMER").ToString, dr("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)}
                End With
                .RmtInf = rI

                ' Closes the block on the last row or before a date change. Tracing dates A, A, B:
                ' row 1 attaches the two-slot array to block 0, and row 2 opens block 1 and, being
                ' the last row, attaches its one-slot array.
                If iIdx1 = pDtByRef.Rows.Count - 1 OrElse pDtByRef.Rows(iIdx1 + 1)("DATUM") <> dr("DATUM") Then
                    'neuer Start mit SEPA-Überweisung
                    aCustomerCreditTransferInitiationV09(UBound(aCustomerCreditTransferInitiationV09)).CdtTrfTxInf = aCreditTransferTransaction34
                    ' ReDim without Preserve allocates a new array, so later rows never touch the
                    ' array just attached to the block.
                    ReDim aCreditTransferTransaction34(0)
                End If
            End With
        Next

        ' The document is assembled only after the loop, because the header totals and the PmtInf
        ' array are complete only then.
        Dim xmlFile = New pain_001_001_09_GBIC_5.Document() With {
            .CstmrCdtTrfInitn = New pain_001_001_09_GBIC_5.CustomerCreditTransferInitiationV09() With {
                .GrpHdr = grpHdr1,
                .PmtInf = aCustomerCreditTransferInitiationV09
            }
        }

        ' Creates or overwrites pXmlName, and the writer is closed even if serialization throws.
        Using writer As New StreamWriter(pXmlName)
            Dim serializer As New XmlSerializer(GetType(pain_001_001_09_GBIC_5.Document))
            serializer.Serialize(writer, xmlFile)
        End Using

        bErfolg = True

        Return bErfolg
    End Function
    ''' <summary>
    ''' Writes a pain.001.001.09 file with the same grouping, counting and array handling as the
    ''' GBIC_5 variant. BICs go into BICFI instead of Item, and the creditor BIC is passed on as
    ''' read, with no NOTPROVIDED substitution for an empty value.
    ''' </summary>
    Private Function SepaAbrech_001_001_09(ByVal pXmlName As String, ByRef pDtByRef As DataTable) As Boolean
        Dim bErfolg As Boolean = False

        Dim grpHdr1 As New pain_001_001_09.GroupHeader85() With {
            .MsgId = pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString,
            .CreDtTm = Now.ToString("yyyy-MM-ddTHH\:mm\:ss\.fffzzz"),
            .NbOfTxs = 0,
            .CtrlSum = 0,
            .CtrlSumSpecified = True,
            .InitgPty = New pain_001_001_09.PartyIdentification135() With {.Nm = uchMandant.ValueLong}
        }

        Dim aCustomerCreditTransferInitiationV09(0) As pain_001_001_09.PaymentInstruction30
        Dim aCreditTransferTransaction34(0) As pain_001_001_09.CreditTransferTransaction34
        For iIdx1 As Integer = 0 To pDtByRef.Rows.Count - 1
            Dim dr As DataRow = pDtByRef.Rows(iIdx1)
            If iIdx1 = 0 OrElse pDtByRef.Rows(iIdx1 - 1)("DATUM") <> dr("DATUM") Then
                ' Grows the block array for each date change after the first row; the first block
                ' uses slot 0.
                If iIdx1 Then ReDim Preserve aCustomerCreditTransferInitiationV09(UBound(aCustomerCreditTransferInitiationV09) + 1)
                aCustomerCreditTransferInitiationV09(UBound(aCustomerCreditTransferInitiationV09)) = New pain_001_001_09.PaymentInstruction30 With {
                         .PmtInfId = "D00" + pDtByRef.Rows(0)("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1)("ADRNR").ToString & iIdx1.ToString,
                         .PmtMtd = pain_001_001_09.PaymentMethod3Code.TRF,
                         .ReqdExctnDt = New pain_001_001_09.DateAndDateTime2Choice With {.Item = If(bsiAusfuhrungsdatum.Checked, ucdEinzugsdatum.ValueDate, dr("DATUM"))},
                         .Dbtr = New pain_001_001_09.PartyIdentification135 With {.Nm = KontoInHaber},
                         .DbtrAcct = New pain_001_001_09.CashAccount38 With {.Id = New pain_001_001_09.AccountIdentification4Choice With {.Item = uctIBAN.Value.Replace(" ", "")}},
                         .DbtrAgt = New pain_001_001_09.BranchAndFinancialInstitutionIdentification6 With {.FinInstnId = New pain_001_001_09.FinancialInstitutionIdentification18 With {.BICFI = uctBIC.Value}},
                         .CtrlSum = 0,
                         .CtrlSumSpecified = True,
                         .NbOfTxs = "0"
                     }
            Else
                ' Adds a transaction slot only for a further row of the current date run.
                ReDim Preserve aCreditTransferTransaction34(UBound(aCreditTransferTransaction34) + 1)
            End If
            aCreditTransferTransaction34(UBound(aCreditTransferTransaction34)) = New pain_001_001_09.CreditTransferTransaction34
            Dim betrag As Decimal = CDec(c_format.to_string(dr("BETRAG_BANKEINZUG"), "0.00"))
            grpHdr1.NbOfTxs = CInt(grpHdr1.NbOfTxs) + 1
            grpHdr1.CtrlSum += betrag
            With aCustomerCreditTransferInitiationV09(UBound(aCustomerCreditTransferInitiationV09))
                .NbOfTxs = CInt(.NbOfTxs) + 1
                .CtrlSum += betrag
            End With
            With aCreditTransferTransaction34(UBound(aCreditTransferTransaction34))
                .PmtId = New pain_001_001_09.PaymentIdentification6 With {.EndToEndId = "NOTPROVIDED"}
                .Amt = New pain_001_001_09.AmountType4Choice With {.Item = New pain_001_001_09.ActiveOrHistoricCurrencyAndAmount With {.Ccy = "EUR", .Value = betrag}}
                .CdtrAcct = New pain_001_001_09.CashAccount38 With {.Id = New pain_001_001_09.AccountIdentification4Choice With {.Item = dr("IBAN").ToString.Replace(" ", "")}}
                ' The BIC column is used unchanged, so an empty column gives an empty BICFI.
                .CdtrAgt = New pain_001_001_09.BranchAndFinancialInstitutionIdentification6 With {.FinInstnId = New pain_001_001_09.FinancialInstitutionIdentification18 With {.BICFI = dr("BIC").ToString}}
                .Cdtr = New pain_001_001_09.PartyIdentification135 With {.Nm = dr("KONTOINHABER")}
                Dim rI As New pain_001_001_09.RemittanceInformation16
                With rI
                    ' The remittance text falls back to the bare NUMMER. Any '&' becomes a space,
                    ' and the text is cut to 140 characters.
                    .Ustrd = New String() {Microsoft.VisualBasic.Left(IIf(dr("VERWENDUNGSZWECK").ToString = "", dr("NUMMER").ToString, dr("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)}
                End With
                .RmtInf = rI

                If iIdx1 = pDtByRef.Rows.Count - 1 OrElse pDtByRef.Rows(iIdx1 + 1)("DATUM") <> dr("DATUM") Then
                    'neuer Start mit SEPA-Überweisung
                    aCustomerCreditTransferInitiationV09(UBound(aCustomerCreditTransferInitiationV09)).CdtTrfTxInf = aCreditTransferTransaction34
                    ' Starts a fresh one-slot array for the next block, while the attached array
                    ' stays with its block.
                    ReDim aCreditTransferTransaction34(0)
                End If
            End With
        Next

        Dim xmlFile = New pain_001_001_09.Document() With {
            .CstmrCdtTrfInitn = New pain_001_001_09.CustomerCreditTransferInitiationV09() With {
                .GrpHdr = grpHdr1,
                .PmtInf = aCustomerCreditTransferInitiationV09
            }
        }

        ' Creates or overwrites pXmlName, and the writer is closed even if serialization throws.
        Using writer As New StreamWriter(pXmlName)
            Dim serializer As New XmlSerializer(GetType(pain_001_001_09.Document))
            serializer.Serialize(writer, xmlFile)
        End Using

        bErfolg = True

        Return bErfolg
    End Function

#End Region
End Class
