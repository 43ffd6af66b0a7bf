' Builds SEPA direct-debit initiation XML files (ISO 20022 pain.008) from a DataTable of debit
' rows, with one method per schema variant: pain.008.001.02, pain.008.002.02 and pain.008.001.08
' (GBIC_5). Each variant walks the rows in order and opens a new payment instruction whenever
' DATUM differs from the previous row. It adds one transaction per row to the instruction that is
' currently open, so the rows must be sorted by DATUM for each date to form a single instruction.
' Creditor data comes from the form's controls and KontoInHaber, and debtor data comes from the
' row columns. The finished object graph is written to pXmlName with XmlSerializer, and a separate
' schema-validation callback collects messages into errSepa and warSepa.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports LanviVo
Imports CalbeTra
Imports ObraBex

Partial Public Class F_RechJournal
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	''' <summary>
	''' Schema validation callback: each message is appended, preceded by a line break, to errSepa
	''' for errors or to warSepa for warnings, so messages from repeated calls accumulate in those
	''' fields.
	''' </summary>
	Private Sub booksSettingsValidationEventHandler(sender As Object, e As Schema.ValidationEventArgs)
		Select Case e.Severity
			Case Schema.XmlSeverityType.Error
				errSepa = errSepa & vbNewLine & e.Message
			Case Schema.XmlSeverityType.Warning
				warSepa = warSepa & vbNewLine & e.Message
		End Select
	End Sub

	''' <summary>
	''' Writes a pain.008.001.02 file. The header control sum is taken from pKontrollsummeBeitraege
	''' as given, not summed from the rows, so the caller must pass the total of BETRAG_BANKEINZUG.
	''' The table needs at least one row, because Rows(0) and the last row are read for the
	''' identifiers. Returns True after serialization, and any exception propagates to the caller.
	''' </summary>
	Private Function SepaRech_008_001_02(ByVal pXmlName As String, ByRef pDtByRef As System.Data.DataTable, ByVal pKontrollsummeBeitraege As Double) As Boolean
		Dim success = False
		Dim doc As New pain_008_001_02.Document
		' MsgId joins the first and last ADRNR, e.g. 1001 and 1050 give "10011050". CreDtTm is Now
		' round-tripped through an ISO-8601 string with milliseconds and UTC offset. NbOfTxs is
		' the plain row count.
		doc.CstmrDrctDbtInitn = New pain_008_001_02.CustomerDirectDebitInitiationV02 With {
			.GrpHdr = New pain_008_001_02.GroupHeaderSdd With {.MsgId = pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows((pDtByRef.Rows.Count - 1)).Item("ADRNR").ToString, .CreDtTm = CDate(Now.ToString("yyyy-MM-ddTHH\:mm\:ss\.fffzzz")), .NbOfTxs = pDtByRef.Rows.Count.ToString,
										.CtrlSumSpecified = True, .CtrlSum = c_format.to_string(pKontrollsummeBeitraege, "0.00"), .InitgPty = New pain_008_001_02.PartyIdentificationSepa1 With {.Nm = uchMandant.ValueLong}}}
		For i As Integer = 0 To pDtByRef.Rows.Count - 1
			Dim CRec As DataRow = pDtByRef.Rows(i)
			' Starts a new instruction on the first row or on a change of DATUM. The check only
			' compares neighbours, so unsorted dates A, B, A produce three instructions, two of
			' them for date A.
			If i = 0 OrElse pDtByRef.Rows((i - 1)).Item("DATUM") <> CRec.Item("DATUM") Then
				' PmtInfId is "EZ00" plus the first/last ADRNR pair and the running number of the
				' instruction, for example "EZ00100110501".
				doc.CstmrDrctDbtInitn.PmtInf.Add(New pain_008_001_02.PaymentInstructionInformationSdd With {.PmtInfId = "EZ00" & pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows((pDtByRef.Rows.Count - 1)).Item("ADRNR").ToString & (doc.CstmrDrctDbtInitn.PmtInf.Count + 1).ToString, .PmtMtd = pain_008_001_02.PaymentMethod2Code.Dd,
										.PmtTpInf = New pain_008_001_02.PaymentTypeInformationSdd With {.SvcLvl = New pain_008_001_02.ServiceLevel With {.Cd = "SEPA"}, .LclInstrm = New pain_008_001_02.LocalInstrumentSepa With {.Cd = "CORE"}, .SeqTp = pain_008_001_02.SequenceType1Code.Rcur}, .ReqdColltnDt = CDate(CRec.Item("DATUM")),
										.Cdtr = New pain_008_001_02.PartyIdentificationSepa5 With {.Nm = KontoInHaber},
										.CdtrAcct = New pain_008_001_02.CashAccountSepa1 With {.Id = New pain_008_001_02.AccountIdentificationSepa With {.Iban = uctIBAN.Value.Replace(" ", "")}},
										.CdtrAgt = New pain_008_001_02.BranchAndFinancialInstitutionIdentificationSepa3 With {.FinInstnId = New pain_008_001_02.FinancialInstitutionIdentificationSepa3 With {.Bic = uctBIC.Value}}})
			End If
			' Every row's transaction is added to the most recently opened instruction, which
			' carries this row's DATUM because instructions are opened in row order.
			Dim id = doc.CstmrDrctDbtInitn.PmtInf.Last.DrctDbtTxInf
			' ADRNR serves as both the EndToEndId and the mandate id, and the signature date is
			' today. When VERWENDUNGSZWECK is empty, the remittance text falls back to e.g.
			' "BelegNr.:77 KNr.:1001" for NUMMER 77 and ADRNR 1001. Every "&" becomes a space, and
			' the text is cut to its first 140 characters.
			id.Add(New pain_008_001_02.DirectDebitTransactionInformationSdd With {.PmtId = New pain_008_001_02.PaymentIdentificationSepa With {.EndToEndId = CRec.Item("ADRNR").ToString},
								.InstdAmt = New pain_008_001_02.ActiveOrHistoricCurrencyAndAmountSepa With {.Ccy = Nothing, .Value = CDec(c_format.to_string(CRec.Item("BETRAG_BANKEINZUG"), "0.00"))},
								.DrctDbtTx = New pain_008_001_02.DirectDebitTransactionSdd With {.MndtRltdInf = New pain_008_001_02.MandateRelatedInformationSdd With {.MndtId = CRec.Item("ADRNR").ToString, .DtOfSgntr = Now.Date, .AmdmntIndSpecified = True}},
								.UltmtCdtr = New pain_008_001_02.PartyIdentificationSepa1 With {.Id = New pain_008_001_02.PartySepaChoice With {.PrvtId = New pain_008_001_02.PersonIdentificationSepa1Choice With {.Othr = New pain_008_001_02.GenericPersonIdentification1 With {.Id = uctGlaubigerID.Value}}}},
								.DbtrAcct = New pain_008_001_02.CashAccountSepa2 With {.Id = New pain_008_001_02.AccountIdentificationSepa With {.Iban = CRec.Item("IBAN").ToString.Replace(" ", "")}},
								.DbtrAgt = New pain_008_001_02.BranchAndFinancialInstitutionIdentificationSepa3 With {.FinInstnId = New pain_008_001_02.FinancialInstitutionIdentificationSepa3 With {.Bic = CRec.Item("BIC").ToString}},
								.Dbtr = New pain_008_001_02.PartyIdentificationSepa2 With {.Nm = CRec.Item("KONTOINHABER")},
								.RmtInf = New pain_008_001_02.RemittanceInformationSepa1Choice With {.Ustrd = Strings.Left(IIf(CRec.Item("VERWENDUNGSZWECK").ToString = "", "BelegNr.:" & CRec.Item("NUMMER").ToString & " KNr.:" & CRec.Item("ADRNR").ToString, CRec.Item("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)}})
		Next
		'Serialisierung
		Using Writer As TextWriter = New StreamWriter(pXmlName)
			' The serializer writes through a StreamWriter that creates or overwrites pXmlName.
			Dim xmlSerialisierung As New XmlSerializer(GetType(pain_008_001_02.Document))
			xmlSerialisierung.Serialize(Writer, doc)
		End Using
		success = True
		Return success
	End Function

	''' <summary>
	''' Writes a pain.008.002.02 file using fixed arrays instead of a growing collection. As in the
	''' 001.02 variant, the control sum comes from the parameter, the table must hold at least one
	''' row, and exceptions propagate.
	''' </summary>
	Private Function SepaRech_008_002_02(ByVal pXmlName As String, ByRef pDtByRef As System.Data.DataTable, ByVal pKontrollsummeBeitraege As Double) As Boolean

		Dim success As Boolean = False

		Dim nHd As New pain_008_002_02.GroupHeaderSDD
		nHd.MsgId = pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows((pDtByRef.Rows.Count - 1)).Item("ADRNR").ToString
		nHd.CreDtTm = CDate(Now.ToString("yyyy-MM-ddTHH\:mm\:ss\.fffzzz"))
		nHd.NbOfTxs = pDtByRef.Rows.Count.ToString
		nHd.CtrlSumSpecified = True
		nHd.CtrlSum = c_format.to_string(pKontrollsummeBeitraege, "0.00")
		Dim nIni As New pain_008_002_02.PartyIdentificationSEPA1
		nIni.Nm = uchMandant.ValueLong
		nHd.InitgPty = nIni
		' Both arrays start with one slot. nPmt gains one slot per new date. nDrc collects the
		' transactions of the current date and is handed to its instruction when that date ends.
		Dim nPmt(0) As pain_008_002_02.PaymentInstructionInformationSDD
		Dim nDrc(0) As pain_008_002_02.DirectDebitTransactionInformationSDD
		For i As Integer = 0 To pDtByRef.Rows.Count - 1
			Dim CRec As DataRow = pDtByRef.Rows(i)
			If i = 0 OrElse pDtByRef.Rows(i - 1).Item("DATUM") <> CRec.Item("DATUM") Then
				If i = 0 Then
					' On the first row this only re-creates the one-slot array already declared.
					ReDim nPmt(0)
				Else
					ReDim Preserve nPmt(UBound(nPmt) + 1)
				End If
				Dim nPmtInf As New pain_008_002_02.PaymentInstructionInformationSDD
				' The suffix here is i, the row index where the date group starts, not a running
				' count. For example, groups starting at rows 0 and 3 get suffixes "0" and "3".
				nPmtInf.PmtInfId = "EZ00" & pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows((pDtByRef.Rows.Count - 1)).Item("ADRNR").ToString & i.ToString
				nPmtInf.PmtMtd = pain_008_002_02.PaymentMethod2Code.DD
				Dim Ssf As New pain_008_002_02.ServiceLevelSEPA(), Lsf As New pain_008_002_02.LocalInstrumentSEPA
				Ssf.Cd = pain_008_002_02.ServiceLevelSEPACode.SEPA
				Lsf.Cd = pain_008_002_02.LocalInstrumentSEPACode.CORE
				Dim nTif As New pain_008_002_02.PaymentTypeInformationSDD()
				nTif.SvcLvl = Ssf
				nTif.LclInstrm = Lsf
				nTif.SeqTp = pain_008_002_02.SequenceType1Code.RCUR
				nPmtInf.PmtTpInf = nTif
				nPmtInf.ReqdColltnDt = CDate(CRec.Item("DATUM"))
				Dim nCdeSq As New pain_008_002_02.PartyIdentificationSEPA5
				nCdeSq.Nm = KontoInHaber
				nPmtInf.Cdtr = nCdeSq
				Dim nIbe As New pain_008_002_02.CashAccountSEPA1
				Dim nAis As New pain_008_002_02.AccountIdentificationSEPA
				nAis.IBAN = uctIBAN.Value.Replace(" ", "")
				nIbe.Id = nAis
				nPmtInf.CdtrAcct = nIbe
				Dim nfiiS2 As New pain_008_002_02.BranchAndFinancialInstitutionIdentificationSEPA1
				Dim nfisF As New pain_008_002_02.FinancialInstitutionIdentificationSEPA1
				nfisF.BIC = uctBIC.Value
				' CdtrAgt is attached before its FinInstnId is set, which works because the next
				' line fills the same referenced object.
				nPmtInf.CdtrAgt = nfiiS2
				nfiiS2.FinInstnId = nfisF
				nPmt(UBound(nPmt)) = nPmtInf
			Else
				' Only rows that continue a date grow nDrc. The first row of a group writes into
				' slot 0 of the fresh one-slot array left by the reset after the previous group.
				ReDim Preserve nDrc(UBound(nDrc) + 1)
			End If
			nDrc(UBound(nDrc)) = New pain_008_002_02.DirectDebitTransactionInformationSDD
			With nDrc(UBound(nDrc))
				.PmtId = New pain_008_002_02.PaymentIdentificationSEPA
				.PmtId.EndToEndId = CRec.Item("ADRNR").ToString
				Dim nAmt As New pain_008_002_02.ActiveOrHistoricCurrencyAndAmountSEPA
				' Currency is set explicitly to EUR in this variant.
				nAmt.Ccy = pain_008_002_02.ActiveOrHistoricCurrencyCodeEUR.EUR
				nAmt.Value = CDec(c_format.to_string(CRec.Item("BETRAG_BANKEINZUG"), "0.00"))
				.InstdAmt = nAmt
				.DrctDbtTx = New pain_008_002_02.DirectDebitTransactionSDD
				.DrctDbtTx.MndtRltdInf = New pain_008_002_02.MandateRelatedInformationSDD
				.DrctDbtTx.MndtRltdInf.MndtId = CRec.Item("ADRNR").ToString
				.DrctDbtTx.MndtRltdInf.DtOfSgntr = Now.Date
				Dim nCID2 As New pain_008_002_02.PartyIdentificationSEPA3
				Dim nPK2 As New pain_008_002_02.PartySEPA2, nPnI2 As New pain_008_002_02.PersonIdentificationSEPA2, nOth4 As New pain_008_002_02.RestrictedPersonIdentificationSEPA
				nOth4.Id = uctGlaubigerID.Value
				Dim nIcS As New pain_008_002_02.RestrictedPersonIdentificationSchemeNameSEPA
				' The creditor identifier from uctGlaubigerID is sent as a private identification
				' with the proprietary scheme name SEPA.
				nIcS.Prtry = pain_008_002_02.IdentificationSchemeNameSEPA.SEPA
				nOth4.SchmeNm = nIcS
				nPnI2.Othr = nOth4
				nPK2.PrvtId = nPnI2
				nCID2.Id = nPK2
				.DrctDbtTx.CdtrSchmeId = nCID2
				.DbtrAcct = New pain_008_002_02.CashAccountSEPA2
				Dim nIba As New pain_008_002_02.AccountIdentificationSEPA
				nIba.IBAN = CRec.Item("IBAN").ToString.Replace(" ", "")
				.DbtrAcct.Id = nIba
				.DbtrAgt = New pain_008_002_02.BranchAndFinancialInstitutionIdentificationSEPA1
				.DbtrAgt.FinInstnId = New pain_008_002_02.FinancialInstitutionIdentificationSEPA1
				.DbtrAgt.FinInstnId.BIC = CRec.Item("BIC").ToString
				.Dbtr = New pain_008_002_02.PartyIdentificationSEPA2
				.Dbtr.Nm = CRec.Item("KONTOINHABER")
				Dim nRm As New pain_008_002_02.RemittanceInformationSEPA1Choice
				nRm.Item = Strings.Left(IIf(CRec.Item("VERWENDUNGSZWECK").ToString = "", "BelegNr.:" & CRec.Item("NUMMER").ToString & " KNr.:" & CRec.Item("ADRNR").ToString, CRec.Item("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)
				.RmtInf = nRm
			End With
			' Closes the group on the last row or before a change of date. Trace for dates A, A,
			' B: row 1 closes nPmt(0) with two transactions, then row 2 opens nPmt(1) and closes
			' it with one transaction.
			If i = pDtByRef.Rows.Count - 1 OrElse pDtByRef.Rows(i + 1).Item("DATUM") <> CRec.Item("DATUM") Then
				nPmt(UBound(nPmt)).DrctDbtTxInf = nDrc
				' ReDim allocates a new array, so the one just assigned to the instruction is not
				' overwritten by the next group's rows.
				ReDim nDrc(0)
			End If
		Next
		'Serialisierung
		Using Writer As TextWriter = New StreamWriter(pXmlName)
			Dim xmlSerialisierung As New XmlSerializer(GetType(pain_008_002_02.Document))
			' The document is assembled only at serialization time, from the header and the
			' finished instruction array.
			Dim ndok As New pain_008_002_02.Document
			ndok.CstmrDrctDbtInitn = New pain_008_002_02.CustomerDirectDebitInitiationV02
			ndok.CstmrDrctDbtInitn.GrpHdr = nHd
			ndok.CstmrDrctDbtInitn.PmtInf = nPmt
			xmlSerialisierung.Serialize(Writer, ndok)
		End Using
		success = True
		Return success
	End Function
	''' <summary>
	''' Writes a pain.008.001.08 (GBIC_5) file. Unlike the other variants, it computes the
	''' transaction counts and control sums itself from the rows. Serialization errors are caught
	''' and shown in a message box, and the method then returns False. The table still needs at
	''' least one row.
	''' </summary>
	Private Function SepaRech_008_001_08_GBIC_5(ByVal pXmlName As String, ByRef pDtByRef As System.Data.DataTable) As Boolean
		Dim success As Boolean = False

		Dim nHd As New pain_008_001_08_GBIC_5.GroupHeader83
		nHd.MsgId = pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows((pDtByRef.Rows.Count - 1)).Item("ADRNR").ToString
		nHd.CreDtTm = Now
		' The header counters start at zero and are raised once per row in the loop.
		nHd.NbOfTxs = "0"
		nHd.CtrlSum = 0
		nHd.CtrlSumSpecified = True
		Dim nIni As New pain_008_001_08_GBIC_5.PartyIdentification135
		nIni.Nm = uchMandant.ValueLong
		nHd.InitgPty = nIni
		Dim nPmt(0) As pain_008_001_08_GBIC_5.PaymentInstruction29
		Dim nDrc(0) As pain_008_001_08_GBIC_5.DirectDebitTransactionInformation23
		For i As Integer = 0 To pDtByRef.Rows.Count - 1
			Dim CRec As DataRow = pDtByRef.Rows(i)
			If i = 0 OrElse pDtByRef.Rows(i - 1).Item("DATUM") <> CRec.Item("DATUM") Then
				If i = 0 Then
					ReDim nPmt(0)
				Else
					ReDim Preserve nPmt(UBound(nPmt) + 1)
				End If
				nPmt(UBound(nPmt)) = New pain_008_001_08_GBIC_5.PaymentInstruction29
				With nPmt(UBound(nPmt))
					' Same group-start row index suffix as in the 008.002.02 variant.
					.PmtInfId = "EZ00" & pDtByRef.Rows(0).Item("ADRNR").ToString & pDtByRef.Rows((pDtByRef.Rows.Count - 1)).Item("ADRNR").ToString & i.ToString
					.PmtMtd = pain_008_001_08_GBIC_5.PaymentMethod2Code.DD
					.PmtTpInf = New pain_008_001_08_GBIC_5.PaymentTypeInformation29
					' In this schema SvcLvl is an array, so it is filled with a single "SEPA"
					' entry.
					Dim Ssf(0) As pain_008_001_08_GBIC_5.ServiceLevel8Choice
					Ssf(0) = New pain_008_001_08_GBIC_5.ServiceLevel8Choice
					Ssf(0).Item = "SEPA"
					Dim Lsf = New pain_008_001_08_GBIC_5.LocalInstrument2Choice
					Lsf.Item = "CORE"
					.PmtTpInf.SvcLvl = Ssf
					.PmtTpInf.LclInstrm = Lsf
					.PmtTpInf.SeqTp = pain_008_001_08_GBIC_5.SequenceType3Code.RCUR
					' SeqTpSpecified must be True, because XmlSerializer otherwise omits SeqTp.
					.PmtTpInf.SeqTpSpecified = True
					.ReqdColltnDt = CDate(CRec.Item("DATUM"))
					Dim nCdeSq As New pain_008_001_08_GBIC_5.PartyIdentification135
					nCdeSq.Nm = KontoInHaber
					.Cdtr = nCdeSq
					Dim nIbe As New pain_008_001_08_GBIC_5.CashAccount38
					Dim nAid As New pain_008_001_08_GBIC_5.AccountIdentification4Choice
					nAid.Item = uctIBAN.Value.Replace(" ", "")
					nIbe.Id = nAid
					.CdtrAcct = nIbe
					Dim nfiiS2 As New pain_008_001_08_GBIC_5.BranchAndFinancialInstitutionIdentification6
					Dim nfisF As New pain_008_001_08_GBIC_5.FinancialInstitutionIdentification18
					nfisF.Item = uctBIC.Value
					.CdtrAgt = nfiiS2
					nfiiS2.FinInstnId = nfisF
					' The instruction's own counters start at zero and grow with each transaction
					' added to it.
					.CtrlSum = 0
					.CtrlSumSpecified = True
					.NbOfTxs = "0"
				End With
			Else
				ReDim Preserve nDrc(UBound(nDrc) + 1)
			End If
			nDrc(UBound(nDrc)) = New pain_008_001_08_GBIC_5.DirectDebitTransactionInformation23
			' The amount is formatted with "0.00" through c_format.to_string and converted back to
			' Decimal. The same value feeds the transaction and both control sums, so they stay
			' consistent.
			Dim ceAmt = CDec(c_format.to_string(CRec.Item("BETRAG_BANKEINZUG"), "0.00"))
			' NbOfTxs is a string field, so it is parsed, incremented and converted back. For
			' example, rows of 10.50 and 4.25 in one date give header and instruction NbOfTxs "2"
			' and CtrlSum 14.75.
			nHd.NbOfTxs = CInt(nHd.NbOfTxs) + 1
			nHd.CtrlSum = nHd.CtrlSum + ceAmt
			nPmt(UBound(nPmt)).NbOfTxs = (CInt(nPmt(UBound(nPmt)).NbOfTxs) + 1).ToString
			nPmt(UBound(nPmt)).CtrlSum = nPmt(UBound(nPmt)).CtrlSum + ceAmt
			With nDrc(UBound(nDrc))
				.PmtId = New pain_008_001_08_GBIC_5.PaymentIdentification6
				.PmtId.EndToEndId = CRec.Item("ADRNR").ToString
				Dim nIAm = New pain_008_001_08_GBIC_5.ActiveOrHistoricCurrencyAndAmount
				nIAm.Ccy = "EUR"
				nIAm.Value = ceAmt
				.InstdAmt = nIAm
				.DrctDbtTx = New pain_008_001_08_GBIC_5.DirectDebitTransaction10
				.DrctDbtTx.MndtRltdInf = New pain_008_001_08_GBIC_5.MandateRelatedInformation14
				.DrctDbtTx.MndtRltdInf.MndtId = CRec.Item("ADRNR").ToString
				.DrctDbtTx.MndtRltdInf.DtOfSgntr = Now.Date
				' Without DtOfSgntrSpecified the serializer would leave out the signature date.
				.DrctDbtTx.MndtRltdInf.DtOfSgntrSpecified = True
				.DrctDbtTx.CdtrSchmeId = New pain_008_001_08_GBIC_5.PartyIdentification135
				.DrctDbtTx.CdtrSchmeId.Id = New pain_008_001_08_GBIC_5.Party38Choice
				.DrctDbtTx.CdtrSchmeId.Id.Item = New pain_008_001_08_GBIC_5.PersonIdentification13
				Dim GenericPerson(0) As pain_008_001_08_GBIC_5.GenericPersonIdentification1
				GenericPerson(0) = New pain_008_001_08_GBIC_5.GenericPersonIdentification1
				GenericPerson(0).Id = uctGlaubigerID.Value
				GenericPerson(0).SchmeNm = New pain_008_001_08_GBIC_5.PersonIdentificationSchemeName1Choice
				GenericPerson(0).SchmeNm.Item = "SEPA"
				' ItemElementName selects the Prtry element, so "SEPA" is written as a proprietary
				' scheme name.
				GenericPerson(0).SchmeNm.ItemElementName = pain_008_001_08_GBIC_5.ItemChoiceType1.Prtry
				' Id.Item is declared as a general choice object, so it must be cast to reach
				' Othr.
				CType(.DrctDbtTx.CdtrSchmeId.Id.Item, pain_008_001_08_GBIC_5.PersonIdentification13).Othr = GenericPerson
				.DbtrAcct = New pain_008_001_08_GBIC_5.CashAccount38
				Dim nIda = New pain_008_001_08_GBIC_5.AccountIdentification4Choice
				nIda.Item = CRec.Item("IBAN").ToString.Replace(" ", "")
				.DbtrAcct.Id = nIda
				.DbtrAgt = New pain_008_001_08_GBIC_5.BranchAndFinancialInstitutionIdentification6
				.DbtrAgt.FinInstnId = New pain_008_001_08_GBIC_5.FinancialInstitutionIdentification18
				.DbtrAgt.FinInstnId.Item = CRec.Item("BIC").ToString
				.Dbtr = New pain_008_001_08_GBIC_5.PartyIdentification135
				.Dbtr.Nm = CRec.Item("KONTOINHABER")

				Dim vzwz = Strings.Left(IIf(CRec.Item("VERWENDUNGSZWECK").ToString = "", "BelegNr.:" & CRec.Item("NUMMER").ToString & " KNr.:" & CRec.Item("ADRNR").ToString, CRec.Item("VERWENDUNGSZWECK").ToString).Replace("&", " "), 140)
				' Ustrd is an array in this schema and carries the remittance text as a single
				' entry.
				Dim vzw(0) As String
				vzw(0) = vzwz
				.RmtInf = New pain_008_001_08_GBIC_5.RemittanceInformation16
				.RmtInf.Ustrd = vzw
			End With
			' Same close-and-reset step as in the 008.002.02 variant.
			If i = pDtByRef.Rows.Count - 1 OrElse pDtByRef.Rows(i + 1).Item("DATUM") <> CRec.Item("DATUM") Then
				nPmt(UBound(nPmt)).DrctDbtTxInf = nDrc
				ReDim nDrc(0)
			End If
		Next
		'Serialisierung
		Dim settings As New XmlWriterSettings()
		' UTF-8 without a byte-order mark, indented, and with an XML declaration.
		settings.Encoding = New UTF8Encoding(False)
		settings.Indent = True
		settings.OmitXmlDeclaration = False

		Using writer As XmlWriter = XmlWriter.Create(pXmlName, settings)
			Dim ndok As New pain_008_001_08_GBIC_5.Document_SDD
			ndok.CstmrDrctDbtInitn = New pain_008_001_08_GBIC_5.CustomerDirectDebitInitiationV08
			ndok.CstmrDrctDbtInitn.GrpHdr = nHd
			ndok.CstmrDrctDbtInitn.PmtInf = nPmt
			Dim xmlSerialisierung As New XmlSerializer(GetType(pain_008_001_08_GBIC_5.Document_SDD))

			Dim ns As New System.Xml.Serialization.XmlSerializerNamespaces()
			ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
			ns.Add("xsd", "http://www.w3.org/2001/XMLSchema")
			' Registering the pain.008.001.08 URI under the empty prefix makes it the default
			' namespace, so elements are written without a prefix.
			ns.Add("", "urn:iso:std:iso:20022:tech:xsd:pain.008.001.08") ' Hauptnamespace

			Try
				' success becomes True only if Serialize returns without throwing.
				xmlSerialisierung.Serialize(writer, ndok, ns)
				success = True

			Catch ex As System.Exception
				' The error shows both the outer and the inner exception message. success stays
				' False, and the writer is still disposed by Using.
				C_MssgBox.ucMssgBox(ex.Message.ToString & vbNewLine & ex.InnerException.Message, ucMssgBoxTyp.Critical, "", "")
			End Try

		End Using
		Return success
	End Function
End Class
