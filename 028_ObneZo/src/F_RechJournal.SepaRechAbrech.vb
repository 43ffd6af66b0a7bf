' Writes SEPA payment files as XML from a DataTable of bookings. There are two direct-debit
' layouts (pain.008.001.02 GBIC_3 and pain.008.001.08) and one credit-transfer layout
' (pain.001.001.03). Each function walks the rows in order and opens a new payment-information
' block whenever DATUM differs from the previous row, so rows must arrive grouped by DATUM. The
' own side of every block (IBAN, BIC, account holder, creditor ID) comes from form fields, while
' each row supplies the counterparty, the amount and the remittance text. The finished document
' object goes to XmlSerializer, which writes it to the file named by pXmlName.
Imports Midetor.W_EnumTyp
Imports GMap.NET
Imports ObneZo.pain_008_001_08
Imports ObneZo.pain_001_001_03_003
Imports System.Xml.Serialization
Imports System.IO
Imports System.Collections.ObjectModel
Imports CalbeTra
Imports ObraBex


Partial Public Class F_RechJournal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Builds the older direct-debit document and counts transactions and control sums itself from
    ''' the rows instead of taking a total from the caller. The table needs at least one row,
    ''' because the first and last rows are read before the loop. Conversion or file errors
    ''' propagate as exceptions rather than as a False result.
    ''' </summary>
    Private Function SepaRech_008_001_02_GBIC_3(pXmlName As String, ByRef pDtByRef As DataTable) As Boolean
        Dim vrc = False


        Dim gh As New pain_008_001_02_GBIC_3.GroupHeaderSDD
        ' The message id joins the first and last ADRNR of the table. For example, rows running
        ' from 100 to 420 give "100420", whatever the number of blocks.
        gh.MsgId = pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1).Item("ADRNR").ToString
        ' The current time is rendered with milliseconds and offset, then parsed back into a Date
        ' by CDate. The serializer writes that Date value.
        gh.CreDtTm = CDate(Now.ToString("yyyy-MM-ddTHH\:mm\:ss\.fffzzz"))
        ' The header counters start at zero and grow by one row at a time in the loop, so the
        ' header totals are exactly what the file contains. The two later functions take this
        ' total from the caller instead.
        gh.NbOfTxs = 0
        gh.CtrlSum = 0D
        gh.InitgPty = New pain_008_001_02_GBIC_3.PartyIdentificationSEPA1 With {.Nm = uchMandant.ValueLong}

        ' Both arrays start with one empty slot. The first row resets pmtinf anyway, and the
        ' single slot of dritf receives the opening transaction of the first block.
        Dim pmtinf() As pain_008_001_02_GBIC_3.PaymentInstructionInformationSDD = New pain_008_001_02_GBIC_3.PaymentInstructionInformationSDD(0) {}
        Dim dritf() As pain_008_001_02_GBIC_3.DirectDebitTransactionInformationSDD = New pain_008_001_02_GBIC_3.DirectDebitTransactionInformationSDD(0) {}

        For i = 0 To pDtByRef.Rows.Count - 1

            With pDtByRef.Rows(i)
                ' A block starts on the first row or when DATUM differs from the previous row,
                ' compared late-bound as Object. Equal dates that are not adjacent produce
                ' separate blocks with the same collection date.
                If i = 0 OrElse pDtByRef.Rows(i - 1).Item("DATUM") <> .Item("DATUM") Then 'neuer Block
                    If i = 0 Then
                        ReDim pmtinf(0)
                    Else
                        ' The array grows by one and keeps the earlier blocks. The new block
                        ' always sits at UBound, which every later line in this iteration
                        ' addresses.
                        ReDim Preserve pmtinf(UBound(pmtinf) + 1)
                    End If
                    pmtinf(UBound(pmtinf)) = New pain_008_001_02_GBIC_3.PaymentInstructionInformationSDD
                    ' Built from the whole table's first and last ADRNR plus the row index that
                    ' opens the block, so each block gets its own id, e.g. "EZ00100110420".
                    pmtinf(UBound(pmtinf)).PmtInfId = "EZ00" & pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1).Item("ADRNR").ToString & i.ToString
                    pmtinf(UBound(pmtinf)).PmtMtd = pain_008_001_02_GBIC_3.PaymentMethod2Code.DD
                    ' Every block is typed SEPA CORE with sequence type RCUR. No first or one-off
                    ' sequence is ever chosen.
                    pmtinf(UBound(pmtinf)).PmtTpInf = New pain_008_001_02_GBIC_3.PaymentTypeInformationSDD With {.SvcLvl = New pain_008_001_02_GBIC_3.ServiceLevelSEPA With {.Cd = pain_008_001_02_GBIC_3.ServiceLevelSEPACode.SEPA}, .LclInstrm = New pain_008_001_02_GBIC_3.LocalInstrumentSEPA With {.Cd = pain_008_001_02_GBIC_3.LocalInstrumentSEPACode.CORE}, .SeqTp = pain_008_001_02_GBIC_3.SequenceType1Code.RCUR}
                    ' The collection date is the opening row's DATUM, which all rows of the block
                    ' share by the grouping rule.
                    pmtinf(UBound(pmtinf)).ReqdColltnDt = CDate(.Item("DATUM"))
                    pmtinf(UBound(pmtinf)).Cdtr = New pain_008_001_02_GBIC_3.PartyIdentificationSEPA5 With {.Nm = KontoInHaber}
                    ' The creditor IBAN from the form has its spaces stripped. The BIC on the next
                    ' line is used as entered.
                    pmtinf(UBound(pmtinf)).CdtrAcct = New pain_008_001_02_GBIC_3.CashAccountSEPA1 With {.Id = New pain_008_001_02_GBIC_3.AccountIdentificationSEPA With {.IBAN = uctIBAN.Value.Replace(" ", "")}}
                    pmtinf(UBound(pmtinf)).CdtrAgt = New pain_008_001_02_GBIC_3.BranchAndFinancialInstitutionIdentificationSEPA3 With {.FinInstnId = New pain_008_001_02_GBIC_3.FinancialInstitutionIdentificationSEPA3 With {.Item = uctBIC.Value}}
                    ' The block totals start at zero here and are raised below for each row that
                    ' belongs to the block.
                    pmtinf(UBound(pmtinf)).CtrlSum = 0D
                    pmtinf(UBound(pmtinf)).NbOfTxs = 0
                Else
                    ' Only rows that continue a block extend dritf. A block's opening row writes
                    ' slot 0 of the fresh one-slot array left by the previous block's ReDim, so
                    ' each block's array holds exactly its own transactions.
                    ReDim Preserve dritf(UBound(dritf) + 1)
                End If
                dritf(UBound(dritf)) = New pain_008_001_02_GBIC_3.DirectDebitTransactionInformationSDD()
                ' The amount is formatted once as two-decimal text and reused for the header sum,
                ' the block sum and the instructed amount, so all three agree. Adding this text to
                ' the Decimal sums relies on implicit string-to-number conversion.
                Dim tmpBetrag = c_format.to_string(.Item("BETRAG_BANKEINZUG"), "0.00")
                gh.NbOfTxs = CInt(gh.NbOfTxs) + 1
                gh.CtrlSum += tmpBetrag
                pmtinf(UBound(pmtinf)).NbOfTxs = CInt(pmtinf(UBound(pmtinf)).NbOfTxs) + 1
                pmtinf(UBound(pmtinf)).CtrlSum += tmpBetrag

                With dritf(UBound(dritf))
                    ' Both EndToEndId and the mandate id on the next line are the row's ADRNR. The
                    ' mandate signature date is always today's date.
                    .PmtId = New pain_008_001_02_GBIC_3.PaymentIdentificationSEPA With {.EndToEndId = pDtByRef.Rows(i).Item("ADRNR").ToString}
                    .InstdAmt = New pain_008_001_02_GBIC_3.ActiveOrHistoricCurrencyAndAmountSEPA With {.Ccy = pain_008_001_02_GBIC_3.ActiveOrHistoricCurrencyCodeEUR.EUR, .Value = tmpBetrag}
                    .DrctDbtTx = New pain_008_001_02_GBIC_3.DirectDebitTransactionSDD With {.MndtRltdInf = New pain_008_001_02_GBIC_3.MandateRelatedInformationSDD With {.MndtId = pDtByRef.Rows(i).Item("ADRNR").ToString, .DtOfSgntr = Now.Date}, .CdtrSchmeId = New pain_008_001_02_GBIC_3.PartyIdentificationSEPA3 With {.Id = New pain_008_001_02_GBIC_3.PartySEPA2 With {.PrvtId = New pain_008_001_02_GBIC_3.PersonIdentificationSEPA2 With {.Othr = New pain_008_001_02_GBIC_3.RestrictedPersonIdentificationSEPA() With {.Id = uctGlaubigerID.Value, .SchmeNm = New pain_008_001_02_GBIC_3.RestrictedPersonIdentificationSchemeNameSEPA With {.Prtry = pain_008_001_02_GBIC_3.IdentificationSchemeNameSEPA.SEPA}}}}}}
                    .DbtrAcct = New pain_008_001_02_GBIC_3.CashAccountSEPA2 With {.Id = New pain_008_001_02_GBIC_3.AccountIdentificationSEPA With {.IBAN = pDtByRef.Rows(i).Item("IBAN").ToString.Replace(" ", "")}}
                    .DbtrAgt = New pain_008_001_02_GBIC_3.BranchAndFinancialInstitutionIdentificationSEPA3 With {.FinInstnId = New pain_008_001_02_GBIC_3.FinancialInstitutionIdentificationSEPA3 With {.Item = pDtByRef.Rows(i).Item("BIC").ToString}}
                    .Dbtr = New pain_008_001_02_GBIC_3.PartyIdentificationSEPA2 With {.Nm = pDtByRef.Rows(i).Item("KONTOINHABER")}

                    Dim rmtinf As New pain_008_001_02_GBIC_3.RemittanceInformationSEPA1Choice
                    ' The remittance text is VERWENDUNGSZWECK when it is non-empty. Otherwise it
                    ' is built from NUMMER and ADRNR, so NUMMER 4711 and ADRNR 100 give
                    ' "BelegNr.:4711 KNr.:100". Each "&" becomes a space before the cut to 140
                    ' characters, so the replacement never changes the length. IIf evaluates both
                    ' branches on every row.
                    rmtinf.Item = Strings.Left(IIf(pDtByRef.Rows(i).Item("VERWENDUNGSZWECK").ToString = "", "BelegNr.:" & pDtByRef.Rows(i).Item("NUMMER").ToString & " KNr.:" & pDtByRef.Rows(i).Item("ADRNR").ToString, pDtByRef.Rows(i).Item("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)
                    .RmtInf = rmtinf
                End With

                ' A block ends when the next row's DATUM differs, the mirror of the start test.
                ' The two tests must stay in step, or transactions are attached to the wrong block
                ' or never attached. With DATUM A,A,B, row 0 opens block 0 and row 1 grows dritf
                ' to two, so block 0 gets both. Row 2 then opens block 1 with an id ending in "2"
                ' and attaches its single transaction as the last row.
                If i = pDtByRef.Rows.Count - 1 OrElse pDtByRef.Rows(i + 1).Item("DATUM") <> .Item("DATUM") Then 'neuer Block
                    pmtinf(UBound(pmtinf)).DrctDbtTxInf = dritf
                    ' ReDim without Preserve allocates a new one-slot array, so the block just
                    ' closed keeps its own array untouched.
                    ReDim dritf(0)
                End If
            End With

        Next

        ' Serialisierung
        Using myWriter As New StreamWriter(pXmlName)
            ' StreamWriter on a path creates or overwrites the file with UTF-8 encoding. The
            ' document is assembled and serialized while the writer is open.
            Dim mySerializer As New XmlSerializer(GetType(pain_008_001_02_GBIC_3.Document))
            Dim myDocument As New pain_008_001_02_GBIC_3.Document
            myDocument.CstmrDrctDbtInitn = New pain_008_001_02_GBIC_3.CustomerDirectDebitInitiationV02
            myDocument.CstmrDrctDbtInitn.GrpHdr = gh
            myDocument.CstmrDrctDbtInitn.PmtInf = pmtinf
            mySerializer.Serialize(myWriter, myDocument)
        End Using

        ' This line is reached only when serialization finished, so the function has no path that
        ' returns False.
        vrc = True
        Return vrc

    End Function

    ''' <summary>
    ''' Builds the pain.008.001.08 version with the same grouping. The header NbOfTxs is the row
    ''' count, and CtrlSum is the caller's pKontrollSummeBeitraege formatted to two decimals rather
    ''' than a sum of BETRAG_BANKEINZUG. The caller must therefore pass a total that matches the
    ''' rows. The blocks carry no count or sum of their own here.
    ''' </summary>
    Private Function SepaRech_008_001_08(pXmlName As String, ByRef pDtByRef As DataTable, pKontrollSummeBeitraege As Double) As Boolean
        Dim vrc As Boolean


        Dim myDocument As New pain_008_001_08.Document

        ' CtrlSumSpecified must be True for XmlSerializer to write the optional CtrlSum element.
        ' The message id and timestamp are built as in the older variant.
        myDocument.CstmrDrctDbtInitn = New pain_008_001_08.CustomerDirectDebitInitiationV08 With {
            .GrpHdr = New pain_008_001_08.GroupHeader83 With {
                .MsgId = pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1).Item("ADRNR").ToString,
                .CreDtTm = CDate(Now.ToString("yyyy-MM-ddTHH\:mm\:ss\.fffzzz")),
                .NbOfTxs = pDtByRef.Rows.Count,
                .CtrlSumSpecified = True,
                .CtrlSum = c_format.to_string(pKontrollSummeBeitraege, "0.00"),
                .InitgPty = New pain_008_001_08.PartyIdentification135 With {
                    .Nm = uchMandant.ValueLong
                }
            }
        }


        For i = 0 To pDtByRef.Rows.Count - 1

            With pDtByRef.Rows(i)
                ' A new PaymentInstruction29 is added when DATUM changes. Its id is "EZ00" plus
                ' the first and last ADRNR plus the opening row index. The service level and local
                ' instrument are plain strings here rather than enum values.
                If i = 0 OrElse pDtByRef.Rows(i - 1).Item("DATUM") <> .Item("DATUM") Then 'neuer Block
                    'Tabelleneinträge zufügen
                    myDocument.CstmrDrctDbtInitn.PmtInf.Add(New pain_008_001_08.PaymentInstruction29 With {
                        .PmtInfId = "EZ00" & pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1).Item("ADRNR").ToString & i.ToString,
                        .PmtMtd = pain_008_001_08.PaymentMethod2Code.Dd,
                        .PmtTpInf = New pain_008_001_08.PaymentTypeInformation29 With {
                            .SvcLvl = New Collection(Of pain_008_001_08.ServiceLevel8Choice) From {New pain_008_001_08.ServiceLevel8Choice With {.Cd = "SEPA"}},
                            .LclInstrm = New pain_008_001_08.LocalInstrument2Choice With {
                                .Cd = "CORE"
                            },
                            .SeqTp = pain_008_001_08.SequenceType3Code.Rcur
                        },
                        .ReqdColltnDt = CDate(pDtByRef.Rows(i).Item("DATUM")),
                        .Cdtr = New pain_008_001_08.PartyIdentification135 With {
                            .Nm = KontoInHaber
                        },
                        .CdtrAcct = New pain_008_001_08.CashAccount38 With {
                            .Id = New pain_008_001_08.AccountIdentification4Choice With {
                                .Iban = uctIBAN.Value.Replace(" ", "")
                            }
                        },
                        .CdtrAgt = New pain_008_001_08.BranchAndFinancialInstitutionIdentification6 With {
                            .FinInstnId = New pain_008_001_08.FinancialInstitutionIdentification18 With {.Bicfi = uctBIC.Value}
                        }
                    })
                End If

                ' Adds to the most recently opened block, which matches this row's DATUM only
                ' because rows are sorted. With AmdmntIndSpecified on, AmdmntInd is written with
                ' its default value. The creditor ID is carried as CdtrSchmeId private
                ' identification.
                myDocument.CstmrDrctDbtInitn.PmtInf.Last.DrctDbtTxInf.Add(New pain_008_001_08.DirectDebitTransactionInformation23 With {
                    .PmtId = New pain_008_001_08.PaymentIdentification6 With {.EndToEndId = pDtByRef.Rows(i).Item("ADRNR").ToString},
                    .InstdAmt = New pain_008_001_08.ActiveOrHistoricCurrencyAndAmount With {.Ccy = "EUR",
                        .Value = c_format.to_string(pDtByRef.Rows(i).Item("BETRAG_BANKEINZUG"), "0.00")
                    },
                    .DrctDbtTx = New pain_008_001_08.DirectDebitTransaction10 With {
                        .MndtRltdInf = New pain_008_001_08.MandateRelatedInformation14 With {
                            .MndtId = pDtByRef.Rows(i).Item("ADRNR").ToString,
                            .DtOfSgntr = Now.Date,
                            .AmdmntIndSpecified = True
                        },
                        .CdtrSchmeId = New pain_008_001_08.PartyIdentification135 With {
                            .Id = New pain_008_001_08.Party38Choice With {
                                .PrvtId = New pain_008_001_08.PersonIdentification13 With {
                                    .Othr = New Collection(Of pain_008_001_08.GenericPersonIdentification1) From {New pain_008_001_08.GenericPersonIdentification1 With {.Id = uctGlaubigerID.Value, .SchmeNm = New pain_008_001_08.PersonIdentificationSchemeName1Choice With {.Prtry = "SEPA"}}}
                                }
                            }
                        }
                    },
                    .DbtrAcct = New pain_008_001_08.CashAccount38 With {
                        .Id = New pain_008_001_08.AccountIdentification4Choice With {.Iban = pDtByRef.Rows(i).Item("IBAN").ToString.Replace(" ", "")}
                    },
                    .DbtrAgt = New pain_008_001_08.BranchAndFinancialInstitutionIdentification6 With {.FinInstnId = New pain_008_001_08.FinancialInstitutionIdentification18 With {.Bicfi = pDtByRef.Rows(i).Item("BIC").ToString}},
                    .Dbtr = New pain_008_001_08.PartyIdentification135 With {.Nm = pDtByRef.Rows(i).Item("KONTOINHABER")},
                    .RmtInf = New pain_008_001_08.RemittanceInformation16 With {.Ustrd = New Collection(Of String) From {
                            Strings.Left(IIf(pDtByRef.Rows(i).Item("VERWENDUNGSZWECK").ToString = "", "BelegNr.:" & pDtByRef.Rows(i).Item("NUMMER").ToString & " KNr.:" & pDtByRef.Rows(i).Item("ADRNR").ToString, pDtByRef.Rows(i).Item("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)
                    }}
                })

            End With

        Next
        ' Serialisierung
        Using myWriter As New StreamWriter(pXmlName)
            ' The whole document is serialized in one call after all rows are added.
            Dim mySerializer As New XmlSerializer(GetType(pain_008_001_08.Document))
            mySerializer.Serialize(myWriter, myDocument)
        End Using

        ' The function returns True on every completed run, and errors surface as exceptions.
        vrc = True
        Return vrc

    End Function

    ''' <summary>
    ''' Builds a credit-transfer (payout) file. The form's account holder, IBAN and BIC are the
    ''' debtor, and each row is a creditor paid BETRAG_BANKEINZUG. The header totals come from the
    ''' caller as in the pain.008.001.08 variant, and the table again needs at least one row.
    ''' </summary>
    Private Function SepaAbrech_001_001_03_003(pXmlName As String, ByRef pDtByRef As DataTable, pKontrollSummeBeitraege As Double) As Boolean
        Dim vrc = False


        Dim myDocument As New pain_001_001_03_003.Document

        myDocument.CstmrCdtTrfInitn = New pain_001_001_03_003.AtCustomerCreditTransferInitiationV03 With {
            .GrpHdr = New pain_001_001_03_003.GroupHeader32 With {
                .MsgId = pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1).Item("ADRNR").ToString,
                .CreDtTm = CDate(Now.ToString("yyyy-MM-ddTHH\:mm\:ss\.fffzzz")),
                .NbOfTxs = pDtByRef.Rows.Count,
                .CtrlSumSpecified = True,
                .CtrlSum = c_format.to_string(pKontrollSummeBeitraege, "0.00"),
                .InitgPty = New pain_001_001_03_003.PartyIdentification32 With {
                    .Nm = uchMandant.ValueLong
                }
            }
        }

        For i = 0 To pDtByRef.Rows.Count - 1

            With pDtByRef.Rows(i)
                ' Blocks still split on DATUM, and their ids start with "D00". When
                ' bsiAusfuhrungsdatum is checked, every block gets ucdEinzugsdatum's date as
                ' execution date, so several blocks may carry the same date. Otherwise the opening
                ' row's DATUM is used.
                If i = 0 OrElse pDtByRef.Rows(i - 1).Item("DATUM") <> .Item("DATUM") Then 'neuer Block
                    'Tabelleneinträge zufügen
                    myDocument.CstmrCdtTrfInitn.PmtInf.Add(New pain_001_001_03_003.PaymentInstructionInformation3 With {
                        .PmtInfId = "D00" & pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows(pDtByRef.Rows.Count - 1).Item("ADRNR").ToString & i.ToString,
                        .PmtMtd = pain_001_001_03_003.PaymentMethod3Code.Trf,
                        .PmtTpInf = New pain_001_001_03_003.PaymentTypeInformation19 With {.SvcLvl = New pain_001_001_03_003.ServiceLevel8Choice With {.Cd = "SEPA"}},
                        .ReqdExctnDt = CDate(If(bsiAusfuhrungsdatum.Checked, ucdEinzugsdatum.ValueDate, pDtByRef.Rows(i).Item("DATUM"))),
                        .Dbtr = New pain_001_001_03_003.PartyIdentification32 With {.Nm = KontoInHaber},
                        .DbtrAcct = New pain_001_001_03_003.CashAccount16 With {.Id = New pain_001_001_03_003.AccountIdentification4Choice With {.Iban = uctIBAN.Value.Replace(" ", "")}},
                        .DbtrAgt = New pain_001_001_03_003.BranchAndFinancialInstitutionIdentification4 With {.FinInstnId = New pain_001_001_03_003.FinancialInstitutionIdentification7 With {.Bic = uctBIC.Value}}
                    })
                End If
                ' Each transfer's EndToEndId is the literal "NOTPROVIDED", and an empty BIC is
                ' replaced by the same text. No mandate data is written. The remittance text
                ' follows the same fallback, "&" replacement and 140-character rule as the debit
                ' files.
                myDocument.CstmrCdtTrfInitn.PmtInf.Last.CdtTrfTxInf.Add(New pain_001_001_03_003.CreditTransferTransactionInformation10 With {
                    .PmtId = New pain_001_001_03_003.PaymentIdentification1 With {.EndToEndId = "NOTPROVIDED"},
                    .Amt = New pain_001_001_03_003.AmountType3Choice With {
                        .InstdAmt = New pain_001_001_03_003.ActiveOrHistoricCurrencyAndAmount With {
                            .Ccy = "EUR",
                            .Value = c_format.to_string(pDtByRef.Rows(i).Item("BETRAG_BANKEINZUG"), "0.00")
                        }
                    },
                    .CdtrAcct = New pain_001_001_03_003.CashAccount16 With {
                        .Id = New pain_001_001_03_003.AccountIdentification4Choice With {.Iban = pDtByRef.Rows(i).Item("IBAN").ToString.Replace(" ", "")}
                    },
                    .CdtrAgt = New pain_001_001_03_003.BranchAndFinancialInstitutionIdentification4 With {.FinInstnId = New pain_001_001_03_003.FinancialInstitutionIdentification7 With {.Bic = If(pDtByRef.Rows(i).Item("BIC").ToString = "", "NOTPROVIDED", pDtByRef.Rows(i).Item("BIC").ToString)}},
                    .Cdtr = New pain_001_001_03_003.PartyIdentification32 With {
                        .Nm = pDtByRef.Rows(i).Item("KONTOINHABER")
                    },
                    .RmtInf = New pain_001_001_03_003.RemittanceInformation5 With {.Ustrd = New Collection(Of String) From {
                            Strings.Left(IIf(pDtByRef.Rows(i).Item("VERWENDUNGSZWECK").ToString = "", "BelegNr.:" & pDtByRef.Rows(i).Item("NUMMER").ToString & " KNr.:" & pDtByRef.Rows(i).Item("ADRNR").ToString, pDtByRef.Rows(i).Item("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)
                    }}
                })

            End With

        Next
        ' Serialisierung
        Using myWriter As New StreamWriter(pXmlName)
            ' The serializer runs once for the completed document, overwriting any existing file
            ' at pXmlName.
            Dim mySerializer As New XmlSerializer(GetType(pain_001_001_03_003.Document))
            mySerializer.Serialize(myWriter, myDocument)
        End Using

        ' Only a completed write reaches this line. Failures propagate as exceptions.
        vrc = True
        Return vrc

    End Function

End Class
