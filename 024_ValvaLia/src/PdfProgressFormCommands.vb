' Written here: PdfProgressForm.ProcessCommand reads its commands as PdfProgressFormCommands, which no
' part held. ucPDF_Anotation sends them as PDFEdit.WaitFormCommand (CmdId = 0, CancelId = 1), so the
' values follow that enum.
Public Enum PdfProgressFormCommands
    Progress = PDFEdit.WaitFormCommand.CmdId
    CancelRetrake = PDFEdit.WaitFormCommand.CancelId
End Enum
