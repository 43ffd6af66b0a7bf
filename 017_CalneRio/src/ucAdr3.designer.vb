<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAdr3
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gcAdresse3 = New DevExpress.XtraEditors.GroupControl()
        Me.uchRelTable5 = New ObraBex.ucHelp()
        Me.uchRelTable4 = New ObraBex.ucHelp()
        Me.uchRelTable3 = New ObraBex.ucHelp()
        Me.uchRelTable2 = New ObraBex.ucHelp()
        Me.uchRelTable1 = New ObraBex.ucHelp()
        Me.gcFTPUpload = New DevExpress.XtraEditors.GroupControl()
        Me.uctFTPUploadOrdnerUpload = New ObraBex.ucText()
        Me.uctFTPPortUpload = New ObraBex.ucText()
        Me.uctFTPHostUpload = New ObraBex.ucText()
        Me.uctFTPPasswordUpload = New ObraBex.ucText()
        Me.uctFTPUserNameUpload = New ObraBex.ucText()
        Me.gcFTPDownload = New DevExpress.XtraEditors.GroupControl()
        Me.uctFTPUploadOrdnerDownload = New ObraBex.ucText()
        Me.uctFTPPortDownload = New ObraBex.ucText()
        Me.uctFTPHostDownload = New ObraBex.ucText()
        Me.uctFTPPasswordDownload = New ObraBex.ucText()
        Me.uctFTPUserNameDownload = New ObraBex.ucText()
        Me.ucrFreiBemerkung5 = New ObraBex.ucRTF()
        Me.ucrFreiBemerkung4 = New ObraBex.ucRTF()
        Me.ucrFreiBemerkung3 = New ObraBex.ucRTF()
        Me.ucrFreiBemerkung2 = New ObraBex.ucRTF()
        Me.ucrFreiBemerkung1 = New ObraBex.ucRTF()
        Me.uccFreiAuswahl5 = New ObraBex.ucCheckbox()
        Me.uccFreiAuswahl4 = New ObraBex.ucCheckbox()
        Me.uccFreiAuswahl3 = New ObraBex.ucCheckbox()
        Me.uccFreiAuswahl2 = New ObraBex.ucCheckbox()
        Me.uccFreiAuswahl1 = New ObraBex.ucCheckbox()
        Me.ucnFreiNum10 = New ObraBex.ucNumber()
        Me.ucnFreiNum3 = New ObraBex.ucNumber()
        Me.ucnFreiNum2 = New ObraBex.ucNumber()
        Me.ucnFreiNum1 = New ObraBex.ucNumber()
        Me.ucnFreiNum6 = New ObraBex.ucNumber()
        Me.ucnFreiNum5 = New ObraBex.ucNumber()
        Me.ucnFreiNum4 = New ObraBex.ucNumber()
        Me.uctFreiText5 = New ObraBex.ucText()
        Me.uctFreiText4 = New ObraBex.ucText()
        Me.ucdFreiDatum5 = New ObraBex.ucDate()
        Me.ucdFreiDatum4 = New ObraBex.ucDate()
        Me.ucnFreiNum9 = New ObraBex.ucNumber()
        Me.ucnFreiNum8 = New ObraBex.ucNumber()
        Me.uctFreiText3 = New ObraBex.ucText()
        Me.ucnFreiNum7 = New ObraBex.ucNumber()
        Me.uctFreiText2 = New ObraBex.ucText()
        Me.uctFreiText1 = New ObraBex.ucText()
        Me.ucdFreiDatum3 = New ObraBex.ucDate()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        CType(Me.gcAdresse3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAdresse3.SuspendLayout()
        CType(Me.gcFTPUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFTPUpload.SuspendLayout()
        CType(Me.gcFTPDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFTPDownload.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcAdresse3
        '
        Me.gcAdresse3.Controls.Add(Me.uchRelTable5)
        Me.gcAdresse3.Controls.Add(Me.uchRelTable4)
        Me.gcAdresse3.Controls.Add(Me.uchRelTable3)
        Me.gcAdresse3.Controls.Add(Me.uchRelTable2)
        Me.gcAdresse3.Controls.Add(Me.uchRelTable1)
        Me.gcAdresse3.Controls.Add(Me.gcFTPUpload)
        Me.gcAdresse3.Controls.Add(Me.gcFTPDownload)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung5)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung4)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung3)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung2)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung1)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl5)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl4)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl3)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl2)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl1)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum10)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum3)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum2)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum1)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum6)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum5)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum4)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText5)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText4)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum5)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum4)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum9)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum8)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText3)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum7)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText2)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText1)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum3)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum2)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum1)
        Me.gcAdresse3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAdresse3.Location = New System.Drawing.Point(0, 0)
        Me.gcAdresse3.Name = "gcAdresse3"
        Me.gcAdresse3.ShowCaption = False
        Me.gcAdresse3.Size = New System.Drawing.Size(720, 565)
        Me.gcAdresse3.TabIndex = 1
        Me.gcAdresse3.Text = "GroupControl1"
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(10, 390)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 29
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        Me.uchRelTable5.valueDataTableSQL = Nothing
        Me.uchRelTable5.ValueModel = Nothing
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(10, 370)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 28
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        Me.uchRelTable4.valueDataTableSQL = Nothing
        Me.uchRelTable4.ValueModel = Nothing
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(10, 350)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 27
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.valueDataTableSQL = Nothing
        Me.uchRelTable3.ValueModel = Nothing
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(10, 330)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 26
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        Me.uchRelTable2.valueDataTableSQL = Nothing
        Me.uchRelTable2.ValueModel = Nothing
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(10, 310)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 25
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        Me.uchRelTable1.valueDataTableSQL = Nothing
        Me.uchRelTable1.ValueModel = Nothing
        '
        'gcFTPUpload
        '
        Me.gcFTPUpload.Controls.Add(Me.uctFTPUploadOrdnerUpload)
        Me.gcFTPUpload.Controls.Add(Me.uctFTPPortUpload)
        Me.gcFTPUpload.Controls.Add(Me.uctFTPHostUpload)
        Me.gcFTPUpload.Controls.Add(Me.uctFTPPasswordUpload)
        Me.gcFTPUpload.Controls.Add(Me.uctFTPUserNameUpload)
        Me.gcFTPUpload.Location = New System.Drawing.Point(5, 415)
        Me.gcFTPUpload.Name = "gcFTPUpload"
        Me.gcFTPUpload.Size = New System.Drawing.Size(350, 140)
        Me.gcFTPUpload.TabIndex = 35
        Me.gcFTPUpload.Text = "FTP Upload$"
        '
        'uctFTPUploadOrdnerUpload
        '
        Me.uctFTPUploadOrdnerUpload.Location = New System.Drawing.Point(5, 110)
        Me.uctFTPUploadOrdnerUpload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPUploadOrdnerUpload.Name = "uctFTPUploadOrdnerUpload"
        Me.uctFTPUploadOrdnerUpload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPUploadOrdnerUpload.TabIndex = 4
        Me.uctFTPUploadOrdnerUpload.ValueCaption = "Upload Ordner$"
        Me.uctFTPUploadOrdnerUpload.ValueMaxLenght = 200
        Me.uctFTPUploadOrdnerUpload.ValueSizeLong = True
        '
        'uctFTPPortUpload
        '
        Me.uctFTPPortUpload.Location = New System.Drawing.Point(5, 50)
        Me.uctFTPPortUpload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPPortUpload.Name = "uctFTPPortUpload"
        Me.uctFTPPortUpload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPPortUpload.TabIndex = 1
        Me.uctFTPPortUpload.ValueCaption = "Port$"
        Me.uctFTPPortUpload.ValueMaxLenght = 200
        Me.uctFTPPortUpload.ValueSizeLong = True
        '
        'uctFTPHostUpload
        '
        Me.uctFTPHostUpload.Location = New System.Drawing.Point(5, 30)
        Me.uctFTPHostUpload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPHostUpload.Name = "uctFTPHostUpload"
        Me.uctFTPHostUpload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPHostUpload.TabIndex = 0
        Me.uctFTPHostUpload.ValueCaption = "Host$"
        Me.uctFTPHostUpload.ValueMaxLenght = 200
        Me.uctFTPHostUpload.ValueSizeLong = True
        '
        'uctFTPPasswordUpload
        '
        Me.uctFTPPasswordUpload.Location = New System.Drawing.Point(5, 90)
        Me.uctFTPPasswordUpload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPPasswordUpload.Name = "uctFTPPasswordUpload"
        Me.uctFTPPasswordUpload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPPasswordUpload.TabIndex = 3
        Me.uctFTPPasswordUpload.ValueCaption = "Password$"
        Me.uctFTPPasswordUpload.ValueMaxLenght = 200
        Me.uctFTPPasswordUpload.ValueSizeLong = True
        '
        'uctFTPUserNameUpload
        '
        Me.uctFTPUserNameUpload.Location = New System.Drawing.Point(5, 70)
        Me.uctFTPUserNameUpload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPUserNameUpload.Name = "uctFTPUserNameUpload"
        Me.uctFTPUserNameUpload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPUserNameUpload.TabIndex = 2
        Me.uctFTPUserNameUpload.ValueCaption = "User Name$"
        Me.uctFTPUserNameUpload.ValueMaxLenght = 200
        Me.uctFTPUserNameUpload.ValueSizeLong = True
        '
        'gcFTPDownload
        '
        Me.gcFTPDownload.Controls.Add(Me.uctFTPUploadOrdnerDownload)
        Me.gcFTPDownload.Controls.Add(Me.uctFTPPortDownload)
        Me.gcFTPDownload.Controls.Add(Me.uctFTPHostDownload)
        Me.gcFTPDownload.Controls.Add(Me.uctFTPPasswordDownload)
        Me.gcFTPDownload.Controls.Add(Me.uctFTPUserNameDownload)
        Me.gcFTPDownload.Location = New System.Drawing.Point(360, 415)
        Me.gcFTPDownload.Name = "gcFTPDownload"
        Me.gcFTPDownload.Size = New System.Drawing.Size(350, 140)
        Me.gcFTPDownload.TabIndex = 36
        Me.gcFTPDownload.Text = "FTP Download$"
        '
        'uctFTPUploadOrdnerDownload
        '
        Me.uctFTPUploadOrdnerDownload.Location = New System.Drawing.Point(5, 110)
        Me.uctFTPUploadOrdnerDownload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPUploadOrdnerDownload.Name = "uctFTPUploadOrdnerDownload"
        Me.uctFTPUploadOrdnerDownload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPUploadOrdnerDownload.TabIndex = 4
        Me.uctFTPUploadOrdnerDownload.ValueCaption = "Ordner$"
        Me.uctFTPUploadOrdnerDownload.ValueMaxLenght = 200
        Me.uctFTPUploadOrdnerDownload.ValueSizeLong = True
        '
        'uctFTPPortDownload
        '
        Me.uctFTPPortDownload.Location = New System.Drawing.Point(5, 50)
        Me.uctFTPPortDownload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPPortDownload.Name = "uctFTPPortDownload"
        Me.uctFTPPortDownload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPPortDownload.TabIndex = 1
        Me.uctFTPPortDownload.ValueCaption = "Port$"
        Me.uctFTPPortDownload.ValueMaxLenght = 200
        Me.uctFTPPortDownload.ValueSizeLong = True
        '
        'uctFTPHostDownload
        '
        Me.uctFTPHostDownload.Location = New System.Drawing.Point(5, 30)
        Me.uctFTPHostDownload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPHostDownload.Name = "uctFTPHostDownload"
        Me.uctFTPHostDownload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPHostDownload.TabIndex = 0
        Me.uctFTPHostDownload.ValueCaption = "Host$"
        Me.uctFTPHostDownload.ValueMaxLenght = 200
        Me.uctFTPHostDownload.ValueSizeLong = True
        '
        'uctFTPPasswordDownload
        '
        Me.uctFTPPasswordDownload.Location = New System.Drawing.Point(5, 90)
        Me.uctFTPPasswordDownload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPPasswordDownload.Name = "uctFTPPasswordDownload"
        Me.uctFTPPasswordDownload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPPasswordDownload.TabIndex = 3
        Me.uctFTPPasswordDownload.ValueCaption = "Password$"
        Me.uctFTPPasswordDownload.ValueMaxLenght = 200
        Me.uctFTPPasswordDownload.ValueSizeLong = True
        '
        'uctFTPUserNameDownload
        '
        Me.uctFTPUserNameDownload.Location = New System.Drawing.Point(5, 70)
        Me.uctFTPUserNameDownload.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTPUserNameDownload.Name = "uctFTPUserNameDownload"
        Me.uctFTPUserNameDownload.Size = New System.Drawing.Size(340, 20)
        Me.uctFTPUserNameDownload.TabIndex = 2
        Me.uctFTPUserNameDownload.ValueCaption = "User Name$"
        Me.uctFTPUserNameDownload.ValueMaxLenght = 200
        Me.uctFTPUserNameDownload.ValueSizeLong = True
        '
        'ucrFreiBemerkung5
        '
        Me.ucrFreiBemerkung5.Location = New System.Drawing.Point(355, 330)
        Me.ucrFreiBemerkung5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung5.Name = "ucrFreiBemerkung5"
        Me.ucrFreiBemerkung5.Size = New System.Drawing.Size(340, 75)
        Me.ucrFreiBemerkung5.TabIndex = 34
        Me.ucrFreiBemerkung5.ValueCaption = "Freibemerkung5$"
        Me.ucrFreiBemerkung5.ValueMaxLenght = 2000
        '
        'ucrFreiBemerkung4
        '
        Me.ucrFreiBemerkung4.Location = New System.Drawing.Point(355, 250)
        Me.ucrFreiBemerkung4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung4.Name = "ucrFreiBemerkung4"
        Me.ucrFreiBemerkung4.Size = New System.Drawing.Size(340, 75)
        Me.ucrFreiBemerkung4.TabIndex = 33
        Me.ucrFreiBemerkung4.ValueCaption = "Freibemerkung4$"
        Me.ucrFreiBemerkung4.ValueMaxLenght = 2000
        '
        'ucrFreiBemerkung3
        '
        Me.ucrFreiBemerkung3.Location = New System.Drawing.Point(355, 170)
        Me.ucrFreiBemerkung3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung3.Name = "ucrFreiBemerkung3"
        Me.ucrFreiBemerkung3.Size = New System.Drawing.Size(340, 75)
        Me.ucrFreiBemerkung3.TabIndex = 32
        Me.ucrFreiBemerkung3.ValueCaption = "Freibemerkung3$"
        Me.ucrFreiBemerkung3.ValueMaxLenght = 2000
        '
        'ucrFreiBemerkung2
        '
        Me.ucrFreiBemerkung2.Location = New System.Drawing.Point(355, 90)
        Me.ucrFreiBemerkung2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung2.Name = "ucrFreiBemerkung2"
        Me.ucrFreiBemerkung2.Size = New System.Drawing.Size(340, 75)
        Me.ucrFreiBemerkung2.TabIndex = 31
        Me.ucrFreiBemerkung2.ValueCaption = "Freibemerkung2$"
        Me.ucrFreiBemerkung2.ValueMaxLenght = 2000
        '
        'ucrFreiBemerkung1
        '
        Me.ucrFreiBemerkung1.Location = New System.Drawing.Point(355, 10)
        Me.ucrFreiBemerkung1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung1.Name = "ucrFreiBemerkung1"
        Me.ucrFreiBemerkung1.Size = New System.Drawing.Size(340, 75)
        Me.ucrFreiBemerkung1.TabIndex = 30
        Me.ucrFreiBemerkung1.ValueCaption = "Freibemerkung1$"
        Me.ucrFreiBemerkung1.ValueMaxLenght = 2000
        '
        'uccFreiAuswahl5
        '
        Me.uccFreiAuswahl5.Location = New System.Drawing.Point(180, 90)
        Me.uccFreiAuswahl5.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl5.Name = "uccFreiAuswahl5"
        Me.uccFreiAuswahl5.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl5.TabIndex = 9
        Me.uccFreiAuswahl5.ValueCaption = "Freiauswahl5$"
        Me.uccFreiAuswahl5.ValueLongVisible = False
        '
        'uccFreiAuswahl4
        '
        Me.uccFreiAuswahl4.Location = New System.Drawing.Point(180, 70)
        Me.uccFreiAuswahl4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl4.Name = "uccFreiAuswahl4"
        Me.uccFreiAuswahl4.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl4.TabIndex = 8
        Me.uccFreiAuswahl4.ValueCaption = "Freiauswahl4$"
        Me.uccFreiAuswahl4.ValueLongVisible = False
        '
        'uccFreiAuswahl3
        '
        Me.uccFreiAuswahl3.Location = New System.Drawing.Point(180, 50)
        Me.uccFreiAuswahl3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl3.Name = "uccFreiAuswahl3"
        Me.uccFreiAuswahl3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl3.TabIndex = 7
        Me.uccFreiAuswahl3.ValueCaption = "Freiauswahl3$"
        Me.uccFreiAuswahl3.ValueLongVisible = False
        '
        'uccFreiAuswahl2
        '
        Me.uccFreiAuswahl2.Location = New System.Drawing.Point(180, 30)
        Me.uccFreiAuswahl2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl2.Name = "uccFreiAuswahl2"
        Me.uccFreiAuswahl2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl2.TabIndex = 6
        Me.uccFreiAuswahl2.ValueCaption = "Freiauswahl2$"
        Me.uccFreiAuswahl2.ValueLongVisible = False
        '
        'uccFreiAuswahl1
        '
        Me.uccFreiAuswahl1.Location = New System.Drawing.Point(180, 10)
        Me.uccFreiAuswahl1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl1.Name = "uccFreiAuswahl1"
        Me.uccFreiAuswahl1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl1.TabIndex = 5
        Me.uccFreiAuswahl1.ValueCaption = "Freiauswahl1$"
        Me.uccFreiAuswahl1.ValueLongVisible = False
        '
        'ucnFreiNum10
        '
        Me.ucnFreiNum10.Location = New System.Drawing.Point(180, 190)
        Me.ucnFreiNum10.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum10.Name = "ucnFreiNum10"
        Me.ucnFreiNum10.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum10.TabIndex = 19
        Me.ucnFreiNum10.ValueCaption = "Freinum10$"
        Me.ucnFreiNum10.ValueDecimal = 4
        Me.ucnFreiNum10.ValueLongVisible = False
        Me.ucnFreiNum10.ValueMinus = True
        Me.ucnFreiNum10.ValueSize = 14
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(10, 150)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum3.TabIndex = 12
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueLongVisible = False
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(10, 130)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum2.TabIndex = 11
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueLongVisible = False
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(10, 110)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum1.TabIndex = 10
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueLongVisible = False
        Me.ucnFreiNum1.ValueMinus = True
        '
        'ucnFreiNum6
        '
        Me.ucnFreiNum6.Location = New System.Drawing.Point(180, 110)
        Me.ucnFreiNum6.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum6.Name = "ucnFreiNum6"
        Me.ucnFreiNum6.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum6.TabIndex = 15
        Me.ucnFreiNum6.ValueCaption = "Freinum6$"
        Me.ucnFreiNum6.ValueDecimal = 4
        Me.ucnFreiNum6.ValueLongVisible = False
        Me.ucnFreiNum6.ValueMinus = True
        Me.ucnFreiNum6.ValueSize = 14
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(10, 190)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum5.TabIndex = 14
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueLongVisible = False
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(10, 170)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum4.TabIndex = 13
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueLongVisible = False
        Me.ucnFreiNum4.ValueMinus = True
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(10, 290)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 24
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(10, 270)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 23
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(10, 90)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum5.TabIndex = 4
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        Me.ucdFreiDatum5.ValueLongVisible = False
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(10, 70)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum4.TabIndex = 3
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        Me.ucdFreiDatum4.ValueLongVisible = False
        '
        'ucnFreiNum9
        '
        Me.ucnFreiNum9.Location = New System.Drawing.Point(180, 170)
        Me.ucnFreiNum9.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum9.Name = "ucnFreiNum9"
        Me.ucnFreiNum9.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum9.TabIndex = 18
        Me.ucnFreiNum9.ValueCaption = "Freinum9$"
        Me.ucnFreiNum9.ValueDecimal = 4
        Me.ucnFreiNum9.ValueLongVisible = False
        Me.ucnFreiNum9.ValueMinus = True
        Me.ucnFreiNum9.ValueSize = 14
        '
        'ucnFreiNum8
        '
        Me.ucnFreiNum8.Location = New System.Drawing.Point(180, 150)
        Me.ucnFreiNum8.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum8.Name = "ucnFreiNum8"
        Me.ucnFreiNum8.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum8.TabIndex = 17
        Me.ucnFreiNum8.ValueCaption = "Freinum8$"
        Me.ucnFreiNum8.ValueDecimal = 4
        Me.ucnFreiNum8.ValueLongVisible = False
        Me.ucnFreiNum8.ValueMinus = True
        Me.ucnFreiNum8.ValueSize = 14
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(10, 250)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 22
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'ucnFreiNum7
        '
        Me.ucnFreiNum7.Location = New System.Drawing.Point(180, 130)
        Me.ucnFreiNum7.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum7.Name = "ucnFreiNum7"
        Me.ucnFreiNum7.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum7.TabIndex = 16
        Me.ucnFreiNum7.ValueCaption = "Freinum7$"
        Me.ucnFreiNum7.ValueDecimal = 4
        Me.ucnFreiNum7.ValueLongVisible = False
        Me.ucnFreiNum7.ValueMinus = True
        Me.ucnFreiNum7.ValueSize = 14
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(10, 230)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 21
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(10, 210)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 20
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(10, 50)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum3.TabIndex = 2
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        Me.ucdFreiDatum3.ValueLongVisible = False
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(10, 30)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 1
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(10, 10)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 0
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'ucAdr3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcAdresse3)
        Me.MinimumSize = New System.Drawing.Size(720, 565)
        Me.Name = "ucAdr3"
        Me.Size = New System.Drawing.Size(720, 565)
        CType(Me.gcAdresse3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAdresse3.ResumeLayout(False)
        CType(Me.gcFTPUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFTPUpload.ResumeLayout(False)
        CType(Me.gcFTPDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFTPDownload.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcAdresse3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRelTable5 As ObraBex.ucHelp
    Friend WithEvents uchRelTable4 As ObraBex.ucHelp
    Friend WithEvents uchRelTable3 As ObraBex.ucHelp
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents uchRelTable1 As ObraBex.ucHelp
    Friend WithEvents gcFTPUpload As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctFTPUploadOrdnerUpload As ObraBex.ucText
    Friend WithEvents uctFTPPortUpload As ObraBex.ucText
    Friend WithEvents uctFTPHostUpload As ObraBex.ucText
    Friend WithEvents uctFTPPasswordUpload As ObraBex.ucText
    Friend WithEvents uctFTPUserNameUpload As ObraBex.ucText
    Friend WithEvents gcFTPDownload As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctFTPUploadOrdnerDownload As ObraBex.ucText
    Friend WithEvents uctFTPPortDownload As ObraBex.ucText
    Friend WithEvents uctFTPHostDownload As ObraBex.ucText
    Friend WithEvents uctFTPPasswordDownload As ObraBex.ucText
    Friend WithEvents uctFTPUserNameDownload As ObraBex.ucText
    Friend WithEvents ucrFreiBemerkung5 As ObraBex.ucRTF
    Friend WithEvents ucrFreiBemerkung4 As ObraBex.ucRTF
    Friend WithEvents ucrFreiBemerkung3 As ObraBex.ucRTF
    Friend WithEvents ucrFreiBemerkung2 As ObraBex.ucRTF
    Friend WithEvents ucrFreiBemerkung1 As ObraBex.ucRTF
    Friend WithEvents uccFreiAuswahl5 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiAuswahl4 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiAuswahl3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiAuswahl2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiAuswahl1 As ObraBex.ucCheckbox
    Friend WithEvents ucnFreiNum10 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum3 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum2 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum1 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum6 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum5 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum4 As ObraBex.ucNumber
    Friend WithEvents uctFreiText5 As ObraBex.ucText
    Friend WithEvents uctFreiText4 As ObraBex.ucText
    Friend WithEvents ucdFreiDatum5 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum4 As ObraBex.ucDate
    Friend WithEvents ucnFreiNum9 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum8 As ObraBex.ucNumber
    Friend WithEvents uctFreiText3 As ObraBex.ucText
    Friend WithEvents ucnFreiNum7 As ObraBex.ucNumber
    Friend WithEvents uctFreiText2 As ObraBex.ucText
    Friend WithEvents uctFreiText1 As ObraBex.ucText
    Friend WithEvents ucdFreiDatum3 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1 As ObraBex.ucDate

End Class
