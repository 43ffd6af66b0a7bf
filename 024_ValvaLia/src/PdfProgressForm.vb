''' <summary>
''' Shows a caption and progress bar while annotations load; the Cancel button only sets a flag,
''' which takes effect when the caller later sends the CancelRetrake command with its
''' ucPDF_Anotation control.
''' </summary>
Public Class PdfProgressForm
	Inherits DevExpress.XtraWaitForm.WaitForm

	Private cancel As Boolean = False

	Public Sub New()
		InitializeComponent()
	End Sub

	Private Sub CancelClick(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
		cancel = True
	End Sub

	Public Overrides Sub SetCaption(ByVal caption As String)
		MyBase.SetCaption(caption)
		waitLabel.Text = caption
	End Sub

	Public Overrides Sub ProcessCommand(ByVal cmd As System.Enum, ByVal arg As Object)
		Select Case CType(cmd, PdfProgressFormCommands)
			Case PdfProgressFormCommands.Progress
				' Fix truncates toward zero before conversion, so 42.7 shows as 42.
				progressBar.EditValue = CInt(Fix(arg))

			Case PdfProgressFormCommands.CancelRetrake
				If cancel Then
					' arg must be a ucPDF_Anotation here, or the cast throws.
					CType(arg, ucPDF_Anotation).CancelAnnotationsRetrieving()
				End If
		End Select

		MyBase.ProcessCommand(cmd, arg)
	End Sub

	Protected Overrides ReadOnly Property HasSystemShadow() As Boolean
		Get
			Return True
		End Get
	End Property

End Class
