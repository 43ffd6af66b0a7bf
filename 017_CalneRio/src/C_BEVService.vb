' Orders parcel data for a point and radius from a SOAP service secured with a client certificate,
' or takes two uploaded ZIP files instead, and loads the result into the database. One constructor
' contacts the service at once for a price and an 800 by 800 preview map. The other constructor
' only copies the uploaded ZIPs into a temp folder. GetGeoFiles (service path) or SaveFiles
' (upload path) must run next: it stores the ZIPs as one document and unpacks the "Verzeichnis"
' and "Katastralmappe" archives into two temp folders. ImportsGeodata then parses those folders,
' writes the rows and deletes the folders, while the service and file steps record failures in
' IsValid and ErrMessage.
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports DorlaVex
Imports LanviVo
Imports LanreTo
Imports MidetorLocCore

''' <summary>
''' Each instance serves one run for the BEV_ABFRAGEN_KOPF row passed as ID_KOPF, because price,
''' preview and run folder are fixed in the constructor and cannot be replaced afterwards.
''' </summary>
Public Class C_BEVService
'BA=Benutzfungsart Nutzung=NU
'#Region "Private"


Private ReadOnly _IdBevAbfragenKopf As Integer
''' <summary>
''' Point and radius are set only by the service constructor; the upload constructor leaves them at
''' zero, and that path never calls the service.
''' </summary>
Private ReadOnly _CoordX As Decimal
Private ReadOnly _CoordY As Decimal
Private ReadOnly _Radius As Decimal

''' <summary>
''' Starts True in both constructors and is afterwards only ever switched to False, so one failed
''' step keeps the whole instance invalid.
''' </summary>
Private _bolIsValid As Boolean
Private _strErrMessage As String
Private ReadOnly _strUrl As String
Private ReadOnly _strCertificatePath As String
Private ReadOnly _strPassword As String

''' <summary>
''' Stays 0 on the upload path and when the price call fails; ImportsGeodata writes a price of 0 as
''' NULL into PREIS.
''' </summary>
Private ReadOnly _resultPrice As Decimal = 0.0
''' <summary>
''' Starts as an empty array rather than Nothing, so the upload path, which never fetches a preview,
''' reaches ImportsGeodata with Length 0 and stores NULL in BEV_IMAGE.
''' </summary>
Private ReadOnly _resultPreviewImage As Byte() = Array.Empty(Of Byte)()
''' <summary>
''' Per-run temp folder named with a timestamp to the second; the downloaded or copied ZIPs live
''' here, and SaveFiles zips the whole folder.
''' </summary>
Private ReadOnly _resultDirectroryPath As String

''' <summary>
''' Set by SaveFiles to the folders the two archives are unpacked into and empty until then, so
''' ImportsGeodata needs SaveFiles to have succeeded first.
''' </summary>
Private _dirCSV_Data As String
Private _dirGEO_Data As String
'#End Region

'#Region "Public Properties"


Public ReadOnly Property IsValid As Boolean
  Get
    Return _bolIsValid
  End Get
End Property

Public ReadOnly Property ErrMessage As String
  Get
    Return _strErrMessage
  End Get
End Property

Public ReadOnly Property Price As Decimal
  Get
    Return _resultPrice
  End Get
End Property

Public ReadOnly Property PreviewImage As Byte()
  Get
    Return _resultPreviewImage
  End Get
End Property

Public ReadOnly Property BEVFilesDirectory As String
  Get
    Return _resultDirectroryPath
  End Get
End Property

Public ReadOnly Property DirPathCSV_Data As String
  Get
    Return _dirCSV_Data
  End Get
End Property


Public ReadOnly Property DirPathGeo_Data As String
  Get
    Return _dirGEO_Data
  End Get
End Property

'#End Region


    'Import der Grundstücksdaten aus der ZIP-Datei
    Public Sub New(ID_KOPF As Integer, strPathVerzeichnisZip As String, strPathKatastralmappeZip As String)
        ' Neither file is checked here; SaveFiles later requires the copied names to contain
        ' "_Verzeichnis" and "_Katastralmappe", so uploads keep their original file names.
        _IdBevAbfragenKopf = ID_KOPF
        _bolIsValid = True
        Try
            'temporäres Verzeichnis erstellen
            _resultDirectroryPath = IO.Path.Combine(C_SharedData.WindowsTempPath, "BEV_IMP_" & DateTime.Now.ToString("yyyyMMdd_HHmmss"))
            ' CreateDirectory also succeeds if the folder already exists, for example when two
            ' imports start within the same second and get the same timestamp name.
            IO.Directory.CreateDirectory(_resultDirectroryPath)
            'Dateien ins diretory kopieren, sie kommen wie hoch geladen vom Kunden
            IO.File.Copy(strPathVerzeichnisZip, IO.Path.Combine(_resultDirectroryPath, IO.Path.GetFileName(strPathVerzeichnisZip)), True)
            ' The third argument True lets a copy overwrite a file of the same name, so if both
            ' source paths end in the same file name the second copy replaces the first and
            ' SaveFiles finds only one archive.
            IO.File.Copy(strPathKatastralmappeZip, IO.Path.Combine(_resultDirectroryPath, IO.Path.GetFileName(strPathKatastralmappeZip)), True)

        Catch ex As Exception
            ' The exception text goes to ErrMessage unchanged; the caller has to test IsValid
            ' before going on to SaveFiles.
            _strErrMessage = ex.Message
            _bolIsValid = False
            Exit Sub
        End Try
    End Sub

    'Service Aufruf
    Public Sub New(ID_KOPF As Integer, dCoordY As Decimal, dCoordX As Decimal, dRadius As Decimal)   'x=Rechts,y=Hoch
        ' Y comes before X in the signature and each is stored into its own field, so a caller
        ' passing (x, y) in that order would swap the axes sent to the service.
        _IdBevAbfragenKopf = ID_KOPF
        _CoordX = dCoordX
        _CoordY = dCoordY
        _Radius = dRadius

        _bolIsValid = True

        ' An empty option value makes the check below fail.
        _strUrl = C_Optionen.GetText("BEV_SERVICE")
        ' Prefixing "0" to the user ID keeps the SQL valid: ID 42 becomes "ID=042", which the
        ' server reads as 42.
        Dim resultDt As DataTable = C_Data.Table("SELECT BEV_PASSWORD, BEV_CERTIFIC_PATH  FROM USERS WHERE ID=0" & C_SharedData.ID_User)
        ' With no matching user row, password and path stay Nothing; in VB, Nothing = "" is True,
        ' so the check below treats them as missing.
        If resultDt.Rows.Count > 0 Then
            ' The decrypted value is the PKCS#12 password used later for every certificate load.
            _strPassword = C_Password.PasswordDecryptGet(resultDt.Rows(0)("BEV_PASSWORD").ToString, "ENCRYPTION_KEY", "ENCRYPTION_VECTOR")
            _strCertificatePath = resultDt.Rows(0)("BEV_CERTIFIC_PATH").ToString

        End If
        resultDt = Nothing
        ' All three values are needed for every service call, so the constructor stops here and
        ' Price and PreviewImage keep their defaults of 0 and an empty array.
        If _strPassword = "" OrElse _strCertificatePath = "" OrElse _strUrl = "" Then
            _strErrMessage = C_Loc.MeldungText("FE-GL-10") & vbNewLine & "BEV Schnittstelle: Url , Zertificate, Password$"
            _bolIsValid = False
            Exit Sub
        End If

        ' The path comes from the user row and may name a file absent on this machine; it is
        ' embedded in braces inside the key passed to MeldungText.
        If Not IO.File.Exists(_strCertificatePath) Then
            _strErrMessage = C_Loc.MeldungText("FE-GL-61{" & _strCertificatePath & "}")
            _bolIsValid = False
            Exit Sub
        End If


        'temporäres Verzeichnis erstellen
        Try
            ' Uses the prefix "BEV_" where the upload path uses "BEV_IMP_"; the folder is created
            ' now but filled only later by GetGeoFiles.
            _resultDirectroryPath = IO.Path.Combine(C_SharedData.WindowsTempPath, "BEV_" & DateTime.Now.ToString("yyyyMMdd_HHmmss"))
            IO.Directory.CreateDirectory(_resultDirectroryPath)

        Catch ex As Exception

            _strErrMessage = ex.Message
            _bolIsValid = False
            Exit Sub
        End Try


        ' Both calls reach the service synchronously during construction, so creating the object
        ' can block as long as the binding timeouts allow. A failed price does not stop the
        ' preview call, and whichever step fails last owns ErrMessage.
        _resultPrice = GetPrice()
        _resultPreviewImage = GetGetPreviewImage()

    End Sub


    ''' <summary>
    ''' Any exception from the price round trip, such as a certificate load failure or a SOAP fault,
    ''' is caught here and stored with its full stack trace via ToString. Errors reported by the
    ''' service itself come back from bevGetPrice as 0 with the fields already set.
    ''' </summary>
    Private Function GetPrice() As Decimal
        GetPrice = 0
        Try
            ' The Decimal fields are converted implicitly to the Double and Integer parameters;
            ' the radius rounds to the nearest integer with ties to even, so 12.5 becomes 12 and
            ' 13.5 becomes 14.
            Dim resultPrice As Object = bevGetPrice(_strUrl, _CoordX, _CoordY, _Radius, _strCertificatePath, _strPassword)
            GetPrice = If(resultPrice Is Nothing, 0, CDec(resultPrice))

        Catch ex As Exception
            _bolIsValid = False
            _strErrMessage = "BEV Schnittstelle - Service Fehler:" & vbNewLine & ex.ToString
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Gives Nothing on a thrown exception; bevGetPreview also returns Nothing on service errors or
    ''' no hits, and PreviewImage then becomes Nothing instead of the empty default.
    ''' </summary>
    Private Function GetGetPreviewImage() As Byte()
        GetGetPreviewImage = Nothing
        Try
            GetGetPreviewImage = bevGetPreview(_strUrl, _CoordX, _CoordY, _Radius, _strCertificatePath, _strPassword)
        Catch ex As Exception
            _bolIsValid = False
            _strErrMessage = "BEV Schnittstelle - Service Fehler:" & vbNewLine & ex.ToString
            Exit Function
        End Try

    End Function


    ''' <summary>
    ''' Runs the full order and download into the run folder, then hands over to SaveFiles; this
    ''' only works after the service constructor, since it reuses the point, radius, URL and
    ''' certificate stored there.
    ''' </summary>
    Public Function GetGeoFiles() As Boolean
        GetGeoFiles = False
        Try
            BEV_Abfrage(_strUrl, _CoordX, _CoordY, _Radius, _resultDirectroryPath, _strCertificatePath, _strPassword)
        Catch ex As Exception
            _bolIsValid = False
            _strErrMessage = "BEV Schnittstelle - Service Fehler:" & vbNewLine & ex.ToString
            Return False
        End Try

        ' BEV_Abfrage reports most service failures by setting the fields and returning normally
        ' rather than throwing, so the flag has to be checked again here.
        If Not _bolIsValid Then Return False

        GetGeoFiles = SaveFiles()

    End Function

    ''' <summary>
    ''' Works on whatever is in the run folder, so it serves both the service download and the
    ''' uploaded copies. Only the first match of each pattern is unpacked; further matches go into
    ''' the stored document but are not extracted.
    ''' </summary>
    Public Function SaveFiles() As Boolean
        'extrahieren von Verzeichnis*.*.zip
        Dim FoundZipFiles = IO.Directory.GetFiles(_resultDirectroryPath, "*_Verzeichnis*.zip")
        If FoundZipFiles.Length = 0 Then
            _bolIsValid = False
            _strErrMessage = "Datei [Verzeichnis.zip] ist nicht gefunden$"
            Return _bolIsValid
        End If

        'extrahieren von Katastralmappe*.*.zip
        Dim FoundZipFilesK = IO.Directory.GetFiles(_resultDirectroryPath, "*_Katastralmappe*.zip")
        If FoundZipFilesK.Length = 0 Then
            _bolIsValid = False
            _strErrMessage = "Datei [Katastralmappe.zip] ist nicht gefunden$"
            Return _bolIsValid
        End If

        'alle zip-Files in Dokument  zusammenführen
        Try
            ' The combined archive is written beside the folder, as the folder name plus ".zip",
            ' so it does not contain itself; CreateFromDirectory throws if that file already
            ' exists, for example when SaveFiles runs twice on one instance.
            IO.Compression.ZipFile.CreateFromDirectory(_resultDirectroryPath, _resultDirectroryPath & ".zip")
        Catch ex As Exception
            _bolIsValid = False
            _strErrMessage = ex.Message
            Return _bolIsValid
        End Try

        'Datei Speichern in DB
        SaveFilesToDB(_resultDirectroryPath & ".zip")

        'temporäres Verzeichnis erstellen
        _dirCSV_Data = IO.Path.Combine(C_SharedData.WindowsTempPath, "BEV_CSVDATA_" & DateTime.Now.ToString("yyyyMMdd_HHmmss"))
        ' The document is stored before unpacking, so a later extraction failure still leaves
        ' BEV_FILES filled. ExtractToDirectory creates each target folder and throws if an entry
        ' would overwrite an existing file.
        _dirGEO_Data = IO.Path.Combine(C_SharedData.WindowsTempPath, "BEV_GEODATA_" & DateTime.Now.ToString("yyyyMMdd_HHmmss"))
        Try
            ' The Verzeichnis archive feeds the CSV folder and the Katastralmappe archive the
            ' geometry folder; ImportsGeodata passes them to C_BEVGeoData in that order.
            IO.Compression.ZipFile.ExtractToDirectory(FoundZipFiles(0), DirPathCSV_Data)
            IO.Compression.ZipFile.ExtractToDirectory(FoundZipFilesK(0), DirPathGeo_Data)

        Catch ex As Exception
            _bolIsValid = False
            _strErrMessage = ex.Message
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Reads the whole combined archive into memory and stores it in BEV_FILES of the header row.
    ''' CInt on the length throws for files of 2 GB or more, and ReadExactly throws if fewer bytes
    ''' arrive than the length promised. The bytes are bound as a parameter, while the ID is
    ''' concatenated with a leading 0 as in the constructor.
    ''' </summary>
    Private Sub SaveFilesToDB(strZipPath As String)
        'laden der Datei in ZIP-File
        Dim fs As New IO.FileStream(strZipPath, IO.FileMode.Open, IO.FileAccess.Read)
        Dim imgBinary(CInt(fs.Length) - 1) As Byte
        ' Read the file into a byte array 
        fs.ReadExactly(imgBinary, 0, CInt(fs.Length))
        fs.Close()

        C_Data.ExecuteSQL(" UPDATE BEV_ABFRAGEN_KOPF SET BEV_FILES =@DOKUMENT" &
                          " WHERE ID=0" & _IdBevAbfragenKopf,
                          C_Data.ParBindVarBinary("DOKUMENT", imgBinary))
    End Sub

    ''' <summary>
    ''' Each parcel from C_BEVGeoData becomes three rows: an original geometry, a derived geometry
    ''' pointing to it, and a BEV_ABFRAGEN row linking that geometry to the header. Afterwards the
    ''' header gets price, parcel count and preview, and the temp folders are removed. Errors are
    ''' shown in message boxes and give False; this class's own IsValid is not consulted.
    ''' </summary>
    Public Function ImportsGeodata() As Boolean
        ImportsGeodata = False


        'Get Objekt with geoCoord
        Dim GeoData As New GalleZa.C_BEVGeoData(C_Optionen.GetNumber("STANDART_SRID"), DirPathCSV_Data, DirPathGeo_Data)

        ' C_BEVGeoData reports problems through its own IsValid, so it is checked once after
        ' construction and again after processing.
        If Not GeoData.IsValid Then
            C_MssgBox.Meldung("FE-G1-14{" & GeoData.ErrMessage & "}", ucMssgBoxTyp.Err, "", "")
            Exit Function
        End If

        Dim mapBenutzungsart As New List(Of GalleZa.C_BEVGeoData.Mapping_BENUTZUNGSART)
        ' The BA and NU codes with their texts become a list handed to GeoData before
        ' ProcessBEVFiles runs; an empty table simply gives an empty list.
        Dim resultMapTable As DataTable = C_Data.Table("SELECT BA,NU,BENUTZUNGSART,NUTZUNG FROM TSP_BEV_BENUTZUNGSART")


        For i As Integer = 0 To resultMapTable.Rows.Count - 1
            mapBenutzungsart.Add(New GalleZa.C_BEVGeoData.Mapping_BENUTZUNGSART(resultMapTable.Rows(i)("BA").ToString, resultMapTable.Rows(i)("NU").ToString, resultMapTable.Rows(i)("BENUTZUNGSART").ToString, resultMapTable.Rows(i)("NUTZUNG").ToString))
        Next
        resultMapTable = Nothing

        GeoData.MapTable_Benutzungsart = mapBenutzungsart

        GeoData.ProcessBEVFiles()

        If Not GeoData.IsValid Then
            C_MssgBox.Meldung("FE-G1-14{" & GeoData.ErrMessage & "}", ucMssgBoxTyp.Err, "", "")
            Exit Function
        End If


        Dim listBEV_Data As List(Of GalleZa.C_BEVGeoData.C_BEVData) = GeoData.GeoDataList

        ' An import without parcels stops here before any row is written, so the header keeps no
        ' price, count or image.
        If listBEV_Data.Count = 0 Then
            C_MssgBox.Meldung("FE-GM-05", ucMssgBoxTyp.Err, "", "")
            Exit Function
        End If


        For i = 0 To listBEV_Data.Count - 1


            ' The WKT from GEOMETRY_ORIG has its quotes doubled and is parsed with the source SRID
            ' from GeoData; SCOPE_IDENTITY in the same batch returns the new key, read from the
            ' first cell and converted implicitly to Integer.
            Dim GEO_POSITION_ORIG As Integer = C_Data.Table("INSERT INTO GEO_POSITION_ORIG  ( GEO ,DATUM,DATUM_ANDERUNG,ID_USERS,ID_USERS_ANDERUNG,ID_ACL)" &
                            " VALUES (  geometry::STGeomFromText('" & Replace(listBEV_Data(i).GEOMETRY_ORIG, "'", "''") & "', " & GeoData.sourceEPSG & ") , GETDATE() , GETDATE() ," & C_SharedData.ID_User & "," & C_SharedData.ID_User & "," & C_SharedData.ID_ACL & ")  SELECT SCOPE_IDENTITY() ").Rows(0)(0)

            ' SQL_GEOMETRY is inserted as a ready SQL expression, not quoted, so it must already
            ' be valid T-SQL; the new row points back to the original through
            ' ID_GEO_POSITION_ORIG.
            Dim GEO_POSITION As Integer = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,ID_GEO_POSITION_ORIG  ,GEO) " &
                             " VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & GEO_POSITION_ORIG & "," & listBEV_Data(i).SQL_GEOMETRY & ") " &
                             " SELECT SCOPE_IDENTITY() ").Rows(0)(0)

            ' Every text column follows one rule: an empty string becomes NULL, anything else is
            ' quoted with single quotes doubled, so A'B is stored as 'A''B'. DATUM_GEBURT goes
            ' through TransDate_toSQL, and FLAECHE is parsed, divided by 10000 and given a dot
            ' separator: 12500 gives 1.25, which a decimal-comma culture formats as "1,25" and the
            ' Replace turns into "1.25".
            C_Data.ExecuteSQL("INSERT INTO BEV_ABFRAGEN  ( ID_BEV_ABFRAGEN_KOPF, ID_GEO_POSITION, DATUM_IMPORTIERT , KATASTRALGEMEINDE, EINLAGEZAHL ,KG_EZ,GRUNDST_NR,NUTZUNG,ZAEHLER,NENNER,TITEL,NACHNAME,VORNAME,TITEL_NACH,DATUM_GEBURT,VERTRETUNG,JURISTISCH,BEZEICHNUNG ,ADRESSE ,FLAECHE ) " &
                                                          " VALUES ( " & _IdBevAbfragenKopf & "," & GEO_POSITION & ", GETDATE(), " &
                                                          If(listBEV_Data(i).KATASTRALGEMEINDE = "", "NULL", "'" & Replace(listBEV_Data(i).KATASTRALGEMEINDE, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).EINLAGEZAHL = "", "NULL", "'" & Replace(listBEV_Data(i).EINLAGEZAHL, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).KG_EZ = "", "NULL", "'" & Replace(listBEV_Data(i).KG_EZ, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).GRUNDST_NR = "", "NULL", "'" & Replace(listBEV_Data(i).GRUNDST_NR, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).NUTZUNG = "", "NULL", "'" & Replace(listBEV_Data(i).NUTZUNG, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).ZAEHLER = "", "NULL", "'" & Replace(listBEV_Data(i).ZAEHLER, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).NENNER = "", "NULL", "'" & Replace(listBEV_Data(i).NENNER, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).TITEL = "", "NULL", "'" & Replace(listBEV_Data(i).TITEL, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).NACHNAME = "", "NULL", "'" & Replace(listBEV_Data(i).NACHNAME, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).VORNAME = "", "NULL", "'" & Replace(listBEV_Data(i).VORNAME, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).TITEL_NACH = "", "NULL", "'" & Replace(listBEV_Data(i).TITEL_NACH, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).DATUM_GEBURT = "", "NULL", CalbeTra.c_format.TransDate_toSQL(listBEV_Data(i).DATUM_GEBURT)) & "," &
                                                          If(listBEV_Data(i).VERTRETUNG = "", "NULL", "'" & Replace(listBEV_Data(i).VERTRETUNG, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).JURISTISCH = "", "NULL", "'" & Replace(listBEV_Data(i).JURISTISCH, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).BEZEICHNUNG = "", "NULL", "'" & Replace(listBEV_Data(i).BEZEICHNUNG, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).ADRESSE = "", "NULL", "'" & Replace(listBEV_Data(i).ADRESSE, "'", "''") & "'") & "," &
                                                          If(listBEV_Data(i).FLAECHE = "", "NULL", Replace(CalbeTra.c_format.to_decimal(listBEV_Data(i).FLAECHE) / 10000, ",", ".")) &
                                                          " ) ")
        Next

        ' A price of 0, from the upload path or a failed price call, is stored as NULL; otherwise
        ' the culture's decimal comma becomes a dot, so 12,50 is written as 12.50. GRUNDSTUECKE
        ' counts GeometryList, not the rows just inserted, and an empty preview array is bound as
        ' Nothing.
        C_Data.ExecuteSQL(" UPDATE BEV_ABFRAGEN_KOPF SET  PREIS = " & If(Price = 0, "NULL", Replace(Price, ",", ".")) &
                              " , GRUNDSTUECKE= " & GeoData.GeometryList.Count &
                              ", BEV_IMAGE =@DOKUMENT_IMG " &
                              " WHERE ID=0" & _IdBevAbfragenKopf,
                          C_Data.ParBindVarBinary("DOKUMENT_IMG", If(PreviewImage.Length = 0, Nothing, PreviewImage)))


        'löschen von lokalen Files
        Dim listDirForDel As New List(Of String) From {BEVFilesDirectory, DirPathCSV_Data, DirPathGeo_Data}
        ' Deletion errors, such as a file still locked, are swallowed so the import still reports
        ' success; a folder that fails to delete stays in the temp path.
        For Each strDir In listDirForDel
            Try
                IO.Directory.Delete(strDir, True)
            Catch ex As Exception
                Dim TT = ex.Message
            End Try

        Next

        ImportsGeodata = True

        Return ImportsGeodata
    End Function

    '###########################################################################
    '###########################################################################
    '###########################################################################
    '###########################################################################
    '###########################################################################
    'Service Interface BEV

    Private Shared Function getClient(bevServiceAdress As String, cert As X509Certificate2) As BEVWSDL.SwsServiceClient

        ' Transport security over HTTPS with a client certificate as the credential; the
        ' certificate itself is attached to ClientCredentials below.
        Dim binding As New BasicHttpsBinding()
        binding.Security.Transport.ClientCredentialType = HttpClientCredentialType.Certificate

        ' Thirty minutes each for open, close, send and receive, so a stalled call blocks the
        ' caller up to that long per operation.
        Dim BindingTimeout As New TimeSpan(0, 30, 0)
        binding.OpenTimeout = BindingTimeout
        binding.CloseTimeout = BindingTimeout
        binding.SendTimeout = BindingTimeout
        binding.ReceiveTimeout = BindingTimeout

        ' Buffer and message limits are raised to the Int32 maximum (2147483647 equals
        ' Integer.MaxValue) so large query, order and map responses are accepted; MaxDepth 32
        ' still caps XML nesting.
        binding.MaxBufferPoolSize = 2147483647
        binding.MaxBufferSize = Integer.MaxValue
        binding.MaxReceivedMessageSize = 2147483647

        Dim myXmlDictionaryReaderQuotas As XmlDictionaryReaderQuotas = binding.ReaderQuotas
        myXmlDictionaryReaderQuotas.MaxDepth = 32
        myXmlDictionaryReaderQuotas.MaxStringContentLength = Integer.MaxValue
        myXmlDictionaryReaderQuotas.MaxArrayLength = Integer.MaxValue

        Dim endpoint As New EndpointAddress(bevServiceAdress)

        ' Each service method builds its own client from this and releases it in its Finally block
        ' through CloseClient.
        Dim client As New BEVWSDL.SwsServiceClient(binding, endpoint)
        client.ClientCredentials.ClientCertificate.Certificate = cert

        Return client

    End Function

    ''' <summary>
    ''' Close can throw on a faulted channel; Abort then drops the channel without throwing, so a
    ''' close error does not replace an exception already in flight from the Try body.
    ''' </summary>
    Private Shared Sub CloseClient(client As BEVWSDL.SwsServiceClient)
        Try
            client.Close()
        Catch
            client.Abort()
        End Try
    End Sub

    ''' <summary>
    ''' Queries each product for the point and radius and stops on the first service error. It then
    ''' asks getMap for an 800 by 800 map centred on the first hit of the first product and decodes
    ''' its Base64 image. Service errors are written to the fields with Nothing returned, while
    ''' exceptions from the SOAP calls propagate to GetGetPreviewImage.
    ''' </summary>
    Private Function bevGetPreview(bevServiceAdress As String, bevXCoord As Double, bevYCoord As Double, bevRadius As Integer, bevZert As String, bevZertPass As String) As Byte()

        ' The certificate is loaded here as the client credential and loaded again below as a
        ' collection.
        Dim cert As X509Certificate2 = X509CertificateLoader.LoadPkcs12FromFile(bevZert, bevZertPass)

        Dim piResult As Integer

        ' Instantiate a new Request and Response object
        Dim myQueryRequest As New BEVWSDL.QueryRequest()
        Dim myQueryResponse As New BEVWSDL.QueryResponse()

        ' Instantiate a new geoObject
        Dim myGeoObject As New BEVWSDL.GeoObject()

        ' Instantiate a new point
        Dim myGeoPoint As New BEVWSDL.Point()

        ' Instantiate a new geo area of interest
        Dim myGeoAOI As New BEVWSDL.AreaOfInterest()
        Dim myAOI As New BEVWSDL.AreaOfInterest()

        ' Instantiate a new product
        Dim myProduct As New BEVWSDL.Product()

        'Instantiate a new params
        Dim myParam(2) As BEVWSDL.Param
        Dim oneParam As New BEVWSDL.Param

        'Instantiate a new hit, hits
        Dim myHit As New BEVWSDL.Hit
        Dim myHitPreview(10) As BEVWSDL.Hit
        Dim myHits As New BEVWSDL.Hits
        Dim myHitsPreview(10) As BEVWSDL.Hits

        Dim resultImage As Byte() = Nothing

        Dim bevError(1) As BEVWSDL.Errors

        ' Zertifikate in den Benutzerspeicher übernehmen
        Dim certCollection As X509Certificate2Collection = X509CertificateLoader.LoadPkcs12CollectionFromFile(bevZert, bevZertPass, X509KeyStorageFlags.DefaultKeySet)
        ' Every certificate in the PKCS#12 file is added to the current user's personal store,
        ' where it persists beyond this call; adding one already present does not throw, so
        ' repeated runs keep a single copy.
        Dim certStore As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        certStore.Open(OpenFlags.ReadWrite)
        Try
            For Each certItem As X509Certificate2 In certCollection
                certStore.Add(certItem)
            Next
        Finally
            certStore.Close()
        End Try

        Dim client As BEVWSDL.SwsServiceClient = getClient(bevServiceAdress, cert)
        Try

        ' Setup the X and Y coordinates of the Geo Point
        myGeoPoint.x = New Nullable(Of Double)(bevXCoord)
        myGeoPoint.y = New Nullable(Of Double)(bevYCoord)

        ' Setup geoObject to calculate fee
        myGeoObject.distance = New Nullable(Of Integer)(bevRadius)
        myGeoObject.symdist = New Nullable(Of Integer)(bevRadius)

        ' add created point to geoObject.points.point
        myGeoObject.points = New BEVWSDL.Points()
        Dim myPoints(0) As BEVWSDL.Point
        myPoints(0) = myGeoPoint
        myGeoObject.points.point = myPoints

        ' The point is sent with projection id "GEO_ETRS89", so the coordinates have to be given
        ' in that system; the map extent below uses a different id.
        myGeoObject.projId = "GEO_ETRS89"
        myGeoObject.type = "Point"

        ' associate geoObject and add it to myAOI
        myAOI.areaObjects = New BEVWSDL.AreaObjects()
        Dim mygeoObjects(0) As BEVWSDL.GeoObject
        mygeoObjects(0) = myGeoObject
        myAOI.areaObjects.geoObj = mygeoObjects

        ' Add our AOI to our request
        myQueryRequest.areaOfInterest = myAOI

        Dim bevProducts(10) As BEVWSDL.Product
        ' bevGetProducts replaces the 11-slot array declared above, so bevProducts.Length is the
        ' real product count, currently 2.
        bevProducts = bevGetProducts()

        If bevProducts.Length = 0 Then

            _bolIsValid = False
            _strErrMessage = "Service Fehler: bevGetPreview" & vbNewLine & "Bitte mindestens einen Parameter auswählen."
            Return Nothing

        End If
        myQueryRequest.product = New BEVWSDL.Product()
        myQueryRequest.product = bevProducts(0)

        myQueryRequest.metaType = "Standard"

        Dim myresponse(10) As BEVWSDL.QueryResponse

        ' The response array has 11 slots, so at most 11 products can be queried here.
        For i = 0 To 10
            myresponse(i) = New BEVWSDL.QueryResponse
        Next

        ' Queries run in product order; a response carrying an errors array ends the method with
        ' its first error text, and later products are not queried.
        For piResult = 0 To bevProducts.Length - 1

            myQueryRequest.product = bevProducts(piResult)

            Dim ret As BEVWSDL.queryResponse1 =
                client.query(New BEVWSDL.queryRequest1(myQueryRequest))

            myResponse(piResult) = ret.queryReturn

            Dim myerror(10) As BEVWSDL.Errors
            myerror = myResponse(piResult).errors

            If Not myerror Is Nothing Then
                _bolIsValid = False
                _strErrMessage = "Service Fehler: bevGetPreview" & vbNewLine & myerror(0).errorDesc
                Return Nothing

            End If
        Next


        'Get Screenshot

        ' Instantiate a new Request and Response object
        Dim myNavigationRequest As New BEVWSDL.NavigationRequest()
        Dim myNavigationResponse As New BEVWSDL.NavigationResponse()

        myNavigationRequest.areaOfInterest = myAOI

        Dim bevProductsMap(5) As BEVWSDL.Product
        ' A fresh product list is fetched and its first entry, Katastralmappe, drives the map; the
        ' declared 6-slot array is replaced.
        bevProductsMap = bevGetProducts()

        myNavigationRequest.product = bevProductsMap(0)

        Dim selection(0) As String
        ' Only the first product's hit count decides; with at least one hit, hit(0) supplies the
        ' selection id for the map.
        If myResponse(0).hitCount = 0 Then

            _bolIsValid = False
            _strErrMessage = "Service Fehler: bevGetPreview" & vbNewLine & "Keine Treffer."
            Return Nothing

        End If

        myHitsPreview(0) = myResponse(0).hits
        myHitPreview(0) = myHitsPreview(0).hit(0)

        'NOK Kein Treffer?
        selection(0) = myHitPreview(0).hitid
        myNavigationRequest.selectionIDs = selection

        ' Scale 5000 with zoomAoi and zoomSel set; the extent is all zeros under projection id
        ' "GK_MGI_AUTO", and the 800 by 800 size is what reaches PreviewImage.
        myNavigationRequest.scale = New Nullable(Of Integer)(5000)
        myNavigationRequest.zoomAoi = New Nullable(Of Boolean)(True)
        myNavigationRequest.zoomSel = New Nullable(Of Boolean)(True)

        ' Create a new extent
        myNavigationRequest.extent = New BEVWSDL.Extent()

        ' Setup the boundaries of the extent to display
        myNavigationRequest.extent.bottom = 0
        myNavigationRequest.extent.left = 0
        myNavigationRequest.extent.right = 0
        myNavigationRequest.extent.top = 0

        ' Specify the projection id of the boundaries of the extent
        myNavigationRequest.extent.projId = "GK_MGI_AUTO"

        ' Instantiate a new image size
        myNavigationRequest.imageSize = New BEVWSDL.ImageSize

        ' set width and height of the resulting image
        myNavigationRequest.imageSize.height = New Nullable(Of Integer)(800)
        myNavigationRequest.imageSize.width = New Nullable(Of Integer)(800)

        myNavigationRequest.makeLocatorImage = New Nullable(Of Boolean)(False)

        ' Specify the product id used by getMap
        myNavigationRequest.mapProductId = "NAVIGATION_MAP"


        ' A second round trip on the same client; getMap returns the picture as a Base64 string.
        Dim retMap As BEVWSDL.getMapResponse = client.getMap(New BEVWSDL.getMapRequest(myNavigationRequest))
        myNavigationResponse = retMap.getMapReturn

        Try
            ' A null or malformed string throws here and is caught, so the method returns Nothing
            ' with the fields set instead of failing.
            resultImage = Convert.FromBase64String(myNavigationResponse.image)
        Catch ex As Exception

            _bolIsValid = False
            _strErrMessage = "Service Fehler: bevGetPreview" & vbNewLine & ex.Message

        End Try
        Return resultImage

        Finally
            CloseClient(client)
        End Try
    End Function

    ''' <summary>
    ''' Gets the price through the ordering flow, so every price lookup submits an order request. It
    ''' queries each product, builds one order item per product from its first hit, requests an
    ''' order token, sends orderProduct and returns the order's totalnetprice. Service errors and an
    ''' empty first hit list set the fields and return 0.
    ''' </summary>
    Private Function bevGetPrice(bevServiceAdress As String, bevXCoord As Double, bevYCoord As Double, bevRadius As Integer, bevZert As String, bevZertPass As String) As Double


        Dim cert As X509Certificate2 = X509CertificateLoader.LoadPkcs12FromFile(bevZert, bevZertPass)

        ' Instantiate a new Request and Response object
        Dim myQueryRequest As New BEVWSDL.QueryRequest()
        Dim myQueryResponse As New BEVWSDL.QueryResponse()

        ' Instantiate a new geoObject
        Dim myGeoObject As New BEVWSDL.GeoObject()

        ' Instantiate a new point
        Dim myGeoPoint As New BEVWSDL.Point()

        ' Instantiate a new geo area of interest
        Dim myGeoAOI As New BEVWSDL.AreaOfInterest()
        Dim myAOI As New BEVWSDL.AreaOfInterest()

        ' Instantiate a new product
        Dim myProduct As New BEVWSDL.Product()

        'Instantiate a new params
        Dim myParam(2) As BEVWSDL.Param
        Dim oneParam As New BEVWSDL.Param

        'Instantiate a new hit, hits
        Dim myHit As New BEVWSDL.Hit
        Dim myHitList(10) As BEVWSDL.Hit
        Dim oneHits As New BEVWSDL.Hits
        Dim myHits(10) As BEVWSDL.Hits
        Dim bevError(1) As BEVWSDL.Errors

        ' Zertifikate in den Benutzerspeicher übernehmen
        Dim certCollection As X509Certificate2Collection = X509CertificateLoader.LoadPkcs12CollectionFromFile(bevZert, bevZertPass, X509KeyStorageFlags.UserKeySet)
        Dim certStore As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        certStore.Open(OpenFlags.ReadWrite)
        Try
            For Each certItem As X509Certificate2 In certCollection
                certStore.Add(certItem)
            Next
        Finally
            certStore.Close()
        End Try

        ' The client is closed in the Finally block even on the early returns below.
        Dim client As BEVWSDL.SwsServiceClient = getClient(bevServiceAdress, cert)
        Try

        Dim piResult As Integer


        ' Setup the X and Y coordinates of the Geo Point
        myGeoPoint.x = New Nullable(Of Double)(bevXCoord)
        myGeoPoint.y = New Nullable(Of Double)(bevYCoord)

        ' Setup geoObject to calculate fee
        myGeoObject.distance = New Nullable(Of Integer)(bevRadius)
        myGeoObject.symdist = New Nullable(Of Integer)(bevRadius)

        ' add created point to geoObject.points.point
        myGeoObject.points = New BEVWSDL.Points()
        Dim myPoints(0) As BEVWSDL.Point
        myPoints(0) = myGeoPoint
        myGeoObject.points.point = myPoints

        myGeoObject.projId = "GEO_ETRS89"
        myGeoObject.type = "Point"

        ' associate geoObject and add it to myAOI
        myAOI.areaObjects = New BEVWSDL.AreaObjects()
        Dim mygeoObjects(0) As BEVWSDL.GeoObject
        mygeoObjects(0) = myGeoObject
        myAOI.areaObjects.geoObj = mygeoObjects

        Dim bevProducts(10) As BEVWSDL.Product
        bevProducts = bevGetProducts()


        If bevProducts.Length = 0 Then

            _bolIsValid = False
            _strErrMessage = "Service Fehler: bevGetPrice" & vbNewLine & "Bitte mindestens einen Parameter auswählen."
            Return 0# ' 0 wird als Fehler interpretiert in GET Price

        End If

        myQueryRequest.product = New BEVWSDL.Product()
        myQueryRequest.areaOfInterest = myAOI
        myQueryRequest.product = bevProducts(0)

        myQueryRequest.metaType = "Standard"

        Dim myresponse(10) As BEVWSDL.QueryResponse

        ' The 11 slots are filled with empty responses so that the hits loop further down can stop
        ' at the first slot not overwritten by a real query.
        For i = 0 To 10
            myresponse(i) = New BEVWSDL.QueryResponse
        Next

        piResult = 0

        ' Same query loop as in bevGetPreview, written as a While; afterwards slots 0 to Length-1
        ' hold the service responses.
        While piResult < bevProducts.Length

            myQueryRequest.product = bevProducts(piResult)

            Dim ret As BEVWSDL.queryResponse1 =
                client.query(New BEVWSDL.queryRequest1(myQueryRequest))

            myResponse(piResult) = ret.queryReturn

            Dim myerror(10) As BEVWSDL.Errors
            myerror = myResponse(piResult).errors

            If Not myerror Is Nothing Then
                _bolIsValid = False
                _strErrMessage = "Service Fehler: bevGetPrice" & vbNewLine & myerror(0).errorDesc
                Return 0.0# ' 0 wird als Fehler interpretiert in GET Price

            End If

            piResult = piResult + 1

        End While


        Dim myOrderProductRequest As New BEVWSDL.OrderProductRequest()
        Dim myOrder As New BEVWSDL.Order()
        Dim myOrderProduct As New BEVWSDL.OrderProduct()
        Dim myOrderItem(10) As BEVWSDL.OrderItem
        Dim myOrderPosition As New BEVWSDL.OrderPosition()
        Dim myRechercheValue(0) As BEVWSDL.RechercheValue
        Dim myRechercheValueA As New BEVWSDL.RechercheValue
        Dim myOrderProductID As New Decimal


        piResult = 0

        ' Walks the responses up to the first one without hits. With two products, slots 0 and 1
        ' are real and slot 2 is a blank, so two order items are built. The hitCount test always
        ' looks at slot 0, so if the first product has no hits the whole price is 0.
        While Not myResponse(piResult).hits Is Nothing


            If myResponse(0).hitCount = 0 Then

                _bolIsValid = False
                _strErrMessage = "Service Fehler: bevGetPrice" & vbNewLine & "Keine Treffer"
                Return 0.0# ' 0 wird als Fehler interpretiert in GET Price

            End If


            myHits(piResult) = myResponse(piResult).hits
            ' Only the first hit of each product is ordered.
            myHitList(piResult) = myHits(piResult).hit(0)
            myOrderItem(piResult) = New Bevwsdl.OrderItem()
            myOrderItem(piResult).recherche = New BEVWSDL.Recherche
            myOrderItem(piResult).recherche.product = New BEVWSDL.OrderProduct

            myOrderItem(piResult).hitId = myHit.hitid
            myOrderItem(piResult).comments = "test"
            myOrderItem(piResult).productname = myResponse(piResult).product.prodName
            myOrderItem(piResult).quantity = New Nullable(Of Double)(1)

            myOrderItem(piResult).recherche.product.id = myResponse(piResult).product.prodId

            ' Each pass stores a new value in the same one-element array that every item
            ' references; since each pass writes M_DIGITALE_FORMATE = CSV, all items end up with
            ' the same value.
            myRechercheValueA = New BEVWSDL.RechercheValue
            myRechercheValue(0) = myRechercheValueA
            myRechercheValue(0).name = "M_DIGITALE_FORMATE"
            myRechercheValue(0).value = "CSV"
            myOrderItem(piResult).recherche.rechercheValues = New BEVWSDL.RechercheValues
            myOrderItem(piResult).recherche.rechercheValues.rechercheValue = myRechercheValue


            ' This assignment decides the final hitId: the id of this product's first hit.
            myOrderItem(piResult).hitId = myHitList(piResult).hitid

            piResult = piResult + 1
        End While

        myOrderProductRequest.customerReference = "testCR"

        ' wir benümtigen ein token das wir anfragen und mitschicken müssen
        Dim retToken As BEVWSDL.getOrderTokenResponse = client.getOrderToken(New BEVWSDL.getOrderTokenRequest())
        myOrderProductRequest.ordertoken = retToken.getOrderTokenReturn.orderToken

        piResult = 0
        Dim myOrderItemArray(0) As Bevwsdl.OrderItem
        ' Copies the leading non-Nothing items into an array sized to fit; with two items, ReDim
        ' Preserve sets upper bound 0 on the first pass and 1 on the second, so two items are
        ' sent.
        While Not myOrderItem(piResult) Is Nothing
            ReDim Preserve myOrderItemArray(piResult)
            myOrderItemArray(piResult) = myOrderItem(piResult)
            piResult = piResult + 1

        End While

        myOrderProductRequest.item = myOrderItemArray

        Dim retOP As BEVWSDL.orderProductResponse1 =
            client.orderProduct(New BEVWSDL.orderProductRequest1(myOrderProductRequest))
        myOrder = retOP.orderProductReturn

        Dim myOrderResponseItem(10) As BEVWSDL.OrderResponseItem
        ' The price path reads only errors and totalnetprice from the order; the response items
        ' are not used here.
        myOrderResponseItem = myOrder.orderitem

        bevError = myOrder.errors
        If Not bevError Is Nothing Then
            _bolIsValid = False
            _strErrMessage = "Service Fehler: bevGetPrice [bevOrder]" & vbNewLine & bevError(0).errorDesc
            Return 0.0#
        End If

        ' The order's net total is the price; GetPrice turns it into Decimal, and ImportsGeodata
        ' stores 0 as no price.
        Return myOrder.totalnetprice

        Finally
            CloseClient(client)
        End Try
    End Function


    ''' <summary>
    ''' Repeats the query and order steps of bevGetPrice, then polls getOrderStatus until the first
    ''' two order positions report "Abgeschlossen", and downloads each ordered data URL into
    ''' bevSavePath. Results show up only in _bolIsValid and _strErrMessage and the files saved.
    ''' Exceptions from certificate loading or SOAP calls are left to GetGeoFiles.
    ''' </summary>
    Private Sub BEV_Abfrage(bevServiceAdress As String, bevXCoord As Double, bevYCoord As Double, bevRadius As Integer, bevSavePath As String, bevZert As String, bevZertPass As String)

        'Load Certificate
        Dim cert1 As X509Certificate2 = X509CertificateLoader.LoadPkcs12FromFile(bevZert, bevZertPass)

        Dim piResult As Integer

        ' Instantiate a new Request and Response object
        Dim myQueryRequest As New BEVWSDL.QueryRequest()
        Dim myQueryResponse As New BEVWSDL.QueryResponse()

        ' Instantiate a new geoObject
        Dim myGeoObject As New BEVWSDL.GeoObject()

        ' Instantiate a new point
        Dim myGeoPoint As New BEVWSDL.Point()

        ' Instantiate a new geo area of interest
        Dim myGeoAOI As New BEVWSDL.AreaOfInterest()
        Dim myAOI As New BEVWSDL.AreaOfInterest()

        ' Instantiate a new product
        Dim myProduct As New BEVWSDL.Product()

        'Instantiate a new params
        Dim myParam(2) As BEVWSDL.Param
        Dim oneParam As New BEVWSDL.Param

        'Instantiate a new hit, hits
        Dim myHit As New BEVWSDL.Hit
        Dim myHitList(10) As BEVWSDL.Hit
        Dim oneHits As New BEVWSDL.Hits
        Dim myHits(10) As BEVWSDL.Hits
        Dim bevError(1) As BEVWSDL.Errors

        ' Zertifikate in den Benutzerspeicher übernehmen
        Dim certCollection As X509Certificate2Collection = X509CertificateLoader.LoadPkcs12CollectionFromFile(bevZert, bevZertPass, X509KeyStorageFlags.UserKeySet)
        Dim certStore As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        certStore.Open(OpenFlags.ReadWrite)
        Try
            For Each certItem As X509Certificate2 In certCollection
                certStore.Add(certItem)
            Next
        Finally
            certStore.Close()
        End Try

        Dim client As BEVWSDL.SwsServiceClient = getClient(bevServiceAdress, cert1)
        Try

        ' Setup the X and Y coordinates of the Geo Point
        myGeoPoint.x = New Nullable(Of Double)(bevXCoord)
        myGeoPoint.y = New Nullable(Of Double)(bevYCoord)

        ' Setup geoObject to calculate fee
        myGeoObject.distance = New Nullable(Of Integer)(bevRadius)
        myGeoObject.symdist = New Nullable(Of Integer)(bevRadius)

        ' add created point to geoObject.points.point
        myGeoObject.points = New BEVWSDL.Points()
        Dim myPoints(0) As BEVWSDL.Point
        myPoints(0) = myGeoPoint
        myGeoObject.points.point = myPoints

        myGeoObject.projId = "GEO_ETRS89"
        myGeoObject.type = "Point"

        ' associate geoObject and add it to myAOI
        myAOI.areaObjects = New BEVWSDL.AreaObjects()
        Dim mygeoObjects(0) As BEVWSDL.GeoObject
        mygeoObjects(0) = myGeoObject
        myAOI.areaObjects.geoObj = mygeoObjects


        Dim bevProducts(10) As BEVWSDL.Product
        bevProducts = bevGetProducts()

        If bevProducts.Length = 0 Then

            _bolIsValid = False
            _strErrMessage = "Service Fehler: BEV_Abfrage" & vbNewLine & "Bitte mindestens einen Parameter auswählen."

            Exit Sub

        End If
        myQueryRequest.product = New BEVWSDL.Product()

        ' Add our AOI to our request
        myQueryRequest.areaOfInterest = myAOI
        myQueryRequest.product = bevProducts(0)

        myQueryRequest.metaType = "Standard"

        Dim myresponse(10) As BEVWSDL.QueryResponse

        For i = 0 To 10
            myresponse(i) = New BEVWSDL.QueryResponse
        Next

        piResult = 0

        ' Same query loop as in bevGetPrice; the first response with an errors array ends the
        ' method.
        While piResult < bevProducts.Length

            myQueryRequest.product = bevProducts(piResult)


            Dim ret As BEVWSDL.queryResponse1 =
                    client.query(New BEVWSDL.queryRequest1(myQueryRequest))


            myResponse(piResult) = ret.queryReturn


            Dim myerror(10) As BEVWSDL.Errors
            myerror = myResponse(piResult).errors

            If Not myerror Is Nothing Then

                _bolIsValid = False
                _strErrMessage = "Service Fehler: BEV_Abfrage" & vbNewLine & myerror(0).errorDesc
                Exit Sub

            End If


            piResult = piResult + 1

        End While


        Dim myOrderProductRequest As New BEVWSDL.OrderProductRequest()
        Dim myOrder As New BEVWSDL.Order()
        Dim myOrderProduct As New BEVWSDL.OrderProduct()
        Dim myOrderItem(10) As BEVWSDL.OrderItem
        Dim myOrderPosition As New BEVWSDL.OrderPosition()
        Dim myRechercheValue(0) As BEVWSDL.RechercheValue
        Dim myRechercheValueA As New BEVWSDL.RechercheValue
        Dim myOrderProductID As New Decimal


        piResult = 0

        ' Same item building as in bevGetPrice: the first blank slot ends the loop, and only the
        ' first hit of each product is ordered.
        While Not myResponse(piResult).hits Is Nothing

            If myResponse(0).hitCount = 0 Then

                _bolIsValid = False
                _strErrMessage = "Service Fehler: BEV_Abfrage" & vbNewLine & "Keine Treffer."
                Exit Sub

            End If

            myHits(piResult) = myResponse(piResult).hits
            myHitList(piResult) = myHits(piResult).hit(0)
            myOrderItem(piResult) = New Bevwsdl.OrderItem()
            myOrderItem(piResult).recherche = New BEVWSDL.Recherche
            myOrderItem(piResult).recherche.product = New BEVWSDL.OrderProduct

            myOrderItem(piResult).hitId = myHit.hitid
            myOrderItem(piResult).comments = "test"
            myOrderItem(piResult).productname = myResponse(piResult).product.prodName
            myOrderItem(piResult).quantity = New Nullable(Of Double)(1)

            myOrderItem(piResult).recherche.product.id = myResponse(piResult).product.prodId

            myRechercheValueA = New BEVWSDL.RechercheValue
            myRechercheValue(0) = myRechercheValueA
            myRechercheValue(0).name = "M_DIGITALE_FORMATE"
            myRechercheValue(0).value = "CSV"
            myOrderItem(piResult).recherche.rechercheValues = New BEVWSDL.RechercheValues
            myOrderItem(piResult).recherche.rechercheValues.rechercheValue = myRechercheValue


            myOrderItem(piResult).hitId = myHitList(piResult).hitid

            piResult = piResult + 1
        End While

        myOrderProductRequest.customerReference = "testCR"

        ' wir benötigen ein token das wir anfragen und mitschicken müssen
        Dim retToken As BEVWSDL.getOrderTokenResponse = client.getOrderToken(New BEVWSDL.getOrderTokenRequest())
        myOrderProductRequest.ordertoken = retToken.getOrderTokenReturn.orderToken

        piResult = 0
        Dim myOrderItemArray(0) As BEVWSDL.OrderItem
        While Not myOrderItem(piResult) Is Nothing
            ReDim Preserve myOrderItemArray(piResult)
            myOrderItemArray(piResult) = myOrderItem(piResult)
            piResult = piResult + 1

        End While

        myOrderProductRequest.item = myOrderItemArray

        ' This is a separate orderProduct call with its own token, independent of the one the
        ' constructor made for the price.
        Dim retOP As BEVWSDL.orderProductResponse1 =
            client.orderProduct(New BEVWSDL.orderProductRequest1(myOrderProductRequest))
        myOrder = retOP.orderProductReturn

        Dim myOrderResponseItem(10) As BEVWSDL.OrderResponseItem
        myOrderResponseItem = myOrder.orderitem

        ' An order-level error ends the method before any status polling.
        bevError = myOrder.errors
        If Not bevError Is Nothing Then

            _bolIsValid = False
            _strErrMessage = "Service Fehler: BEV_Abfrage [bevOrder]" & vbNewLine & bevError(0).errorDesc

            Exit Sub

        End If


        ' We now wait for the order to complete by polling the server 
        ' in small time intervals to achieve the correct order status

        Dim orderstatus As New BEVWSDL.OrderStatus
        Dim bevOrderStatusResponse As New BEVWSDL.OrderStatusResponse
        Dim bevOrderPosition As New BEVWSDL.OrderPosition

        Dim bevOrderPositionArray() As BEVWSDL.OrderPosition
        ' Counts status requests; each pass sleeps 500 ms, so 1200 polls make at least 1200 × 0.5
        ' s = 600 s of waiting.
        Dim intStatusPoll As Integer = 0
        Do

            ' The request is sent before the limit test, so the 1201st request still goes out
            ' before the loop gives up.
            bevOrderStatusResponse =
                client.getOrderStatus(New BEVWSDL.getOrderStatusRequest(myOrder.orderno)).getOrderStatusReturn

            ' An error answer, or an order still not complete after 10 minutes, ends the wait.
            If Not bevOrderStatusResponse.errors Is Nothing OrElse intStatusPoll >= 1200 Then
                _bolIsValid = False
                _strErrMessage = "Service Fehler: BEV_Abfrage [getOrderStatus]" & vbNewLine &
                    If(bevOrderStatusResponse.errors Is Nothing, "Die Bestellung wurde nicht abgeschlossen.", bevOrderStatusResponse.errors(0).errorDesc)
                Exit Sub
            End If
            intStatusPoll = intStatusPoll + 1

            ' With the orderposition we can retrieve the download url as well
            bevOrderPositionArray = bevOrderStatusResponse.orderposition

            ' The loop ends only when at least two positions exist and the first and the second
            ' both have status id "Abgeschlossen"; positions beyond index 1 are not checked. The
            ' sleep also runs after the poll that shows completion.
            System.Threading.Thread.Sleep(500)
        Loop Until Not bevOrderPositionArray Is Nothing AndAlso bevOrderPositionArray.Length > 1 AndAlso
                    Not bevOrderPositionArray(0).orderStatus Is Nothing AndAlso bevOrderPositionArray(0).orderStatus.id = "Abgeschlossen" AndAlso
                    Not bevOrderPositionArray(1).orderStatus Is Nothing AndAlso bevOrderPositionArray(1).orderStatus.id = "Abgeschlossen"

        piResult = 0

        Try

            ' Downloads one file per order response item; an empty bevSavePath skips every
            ' download without setting an error.
            While piResult < myOrderResponseItem.Length And bevSavePath <> ""
                Dim bolDLok As Boolean = False
                Dim intDLok As Integer = 0

                ' Each file gets up to 20 attempts one second apart; after the 20th failure the
                ' method stops, and files already saved stay in the folder.
                While bolDLok = False
                    bolDLok = True
                    Try


                        'File Name not good
                        Dim strFileName As String = IO.Path.GetFileName(myOrderResponseItem(piResult).dataURL)
                        ' When the URL ends in a separator, GetFileName yields an empty name, so
                        ' the file part becomes just ".zip".
                        If IO.Path.GetFileName(strFileName) = "" Then
                            strFileName = strFileName & ".zip"
                        End If
                        ' The name is a time prefix, "_", the product name, "_" and the URL file
                        ' name. The prefix runs year, month, day, hour and minute together without
                        ' zero padding, so hour 9 and minute 5 give "95". SaveFiles finds the
                        ' archives by "_Verzeichnis" and "_Katastralmappe" in this name, so the
                        ' product names returned with the order decide whether they are found.
                        Dim File2Save As String = IO.Path.Combine(bevSavePath, Date.Today.Year & Date.Today.Month & Date.Today.Day & DateTime.Now.Hour & DateTime.Now.Minute & "_" & myOrderResponseItem(piResult).productname & "_" & strFileName)
                        DownloadFile(myOrderResponseItem(piResult).dataURL, File2Save)
                    Catch ex As Exception
                        bolDLok = False
                        System.Threading.Thread.Sleep(1000)
                        intDLok = intDLok + 1
                        If intDLok >= 20 Then
                            _bolIsValid = False
                            _strErrMessage = "Datei konnte nicht heruntergeladen werden." & vbNewLine & ex.Message
                            Exit Sub
                        End If

                    End Try
                End While

                piResult = piResult + 1
            End While

        Catch ex As Exception
            _bolIsValid = False
            _strErrMessage = ex.Message
            Exit Sub

        End Try

        Finally
            CloseClient(client)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches one URL with a fresh HttpClient and streams the body into a new file, blocking on
    ''' each async step with .Result. A non-success status raises HttpRequestException through
    ''' EnsureSuccessStatusCode and is rewrapped, as are IO errors. A failure inside GetAsync
    ''' arrives from .Result as an AggregateException and passes these Catch clauses unchanged. In
    ''' every case the caller's retry loop sees an exception.
    ''' </summary>
    Private Shared Sub DownloadFile(url As String, savePath As String)
        Using httpClient As New Net.Http.HttpClient()
            Try
                Dim response As Net.Http.HttpResponseMessage = httpClient.GetAsync(url).Result
                response.EnsureSuccessStatusCode()

                Using contentStream As IO.Stream = response.Content.ReadAsStreamAsync().Result
                    ' File.Create overwrites an existing file of that name, so each retry writes
                    ' the file from scratch.
                    Using fileStream As IO.FileStream = IO.File.Create(savePath)
                        contentStream.CopyTo(fileStream)
                    End Using
                End Using
            Catch ex As Net.Http.HttpRequestException
                ' Handle HTTP request errors
                Throw New Exception($"HTTP request failed: {ex.Message}", ex)
            Catch ex As IO.IOException
                ' Handle IO errors
                Throw New Exception($"IO error: {ex.Message}", ex)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object, which the callers convert implicitly
    ''' to Product arrays. It builds exactly two products, Katastralmappe first and Verzeichnis
    ''' second, so index 0 in the callers is always Katastralmappe.
    ''' </summary>
    Private Shared Function bevGetProducts()


        ' Starts at 0 and serves as the slot index; after the second product it is incremented
        ' once more and becomes the count.
        Dim piResult As Integer

        ' Instantiate a new product
        Dim myProduct(5) As BEVWSDL.Product


        ' Instantiate a new Request and Response object
        Dim myQueryRequest As New BEVWSDL.QueryRequest()

        ' Six slots are prepared, but only the first piResult are copied out, so a new product
        ' needs its own block and increment before the copy, within those six slots.
        For i = 0 To 5
            myProduct(i) = New BEVWSDL.Product()
        Next

        myProduct(piResult).parameters = New BEVWSDL.Params()
        myProduct(piResult).parameters.param = bevGetParametersKat()
        myProduct(piResult).prodId = "KA_053_11"
        myProduct(piResult).prodName = "Katastralmappe"
        myProduct(piResult).prodType = 0

        piResult = piResult + 1
        myProduct(piResult).parameters = New BEVWSDL.Params()
        myProduct(piResult).parameters.param = bevGetParametersVerz()
        myProduct(piResult).prodId = "KA_055_13"
        myProduct(piResult).prodName = "Verzeichnis"
        myProduct(piResult).prodType = 0


        piResult = piResult + 1
        ' piResult is 2 here, so the array has upper bound 1 and holds both products.
        Dim retProducts(piResult - 1) As BEVWSDL.Product
        For i = 0 To piResult - 1
            retProducts(i) = myProduct(i)
        Next
        Return retProducts

    End Function

    ''' <summary>
    ''' Returns the thirteen fixed parameter pairs for the Katastralmappe product, each with display
    ''' False; declared without a return type, so it yields Object.
    ''' </summary>
    Private Shared Function bevGetParametersKat()

        ' Defaults to 0; each block fills the current slot and then advances, except the last
        ' block.
        Dim piResult As Integer
        Dim oneParam As New BEVWSDL.Param
        Dim myParam(50) As BEVWSDL.Param
        ' Exactly the 13 slots 0 to 12 are created, matching the 13 parameters below; a 14th
        ' parameter needs this loop extended, or its slot is Nothing and setting display throws.
        For i = 0 To 12
            myParam(i) = New BEVWSDL.Param()
        Next

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_GRUNDSTUECKSGRENZE"
        myParam(piResult).valueId = "M_GRUNDSTUECKSGRENZE_1"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_GRUNDSTUECKSNUMMER"
        myParam(piResult).valueId = "M_GRUNDSTUECKSNUMMER_1"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_GRENZPUNKTSYMBOLE"
        myParam(piResult).valueId = "M_GRENZPUNKTSYMBOLE_1"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_GRUPPE_DKM_NUTZUNG"
        myParam(piResult).valueId = "M_GRUPPE_DKM_NUTZUNG_1"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_FESTPKT_LAGE"
        myParam(piResult).valueId = "M_FESTPKT_LAGE_1"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_FESTPKT_HOEHE"
        myParam(piResult).valueId = "M_FESTPKT_HOEHE_1"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_EIGENTUEMER"
        myParam(piResult).valueId = "M_EIGENTUEMER_1"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_ABGABEEINHEIT"
        myParam(piResult).valueId = "OBJEKT"
        piResult = piResult + 1


        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_PROJECTION"
        myParam(piResult).valueId = "GK_MGI_AUTO"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_LIEFERUNG"
        myParam(piResult).valueId = "ONLINE"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_MASSSTAB"
        myParam(piResult).valueId = "1:5000"
        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_MEHRPLATZNUTZ"
        myParam(piResult).valueId = "M_MEHRPLATZNUTZ_1_5"

        piResult = piResult + 1

        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_PRODUKTINFO"
        myParam(piResult).valueId = "M_PRODUKTINFO_1"

        ' The last block does not increment, so piResult is 12 and retParam(12) has 13 elements,
        ' copied from slots 0 to 12.
        Dim retParam(piResult) As BEVWSDL.Param
        For i = 0 To piResult
            retParam(i) = myParam(i)
        Next
        Return retParam

    End Function

    ''' <summary>
    ''' Returns the nine fixed parameters for the Verzeichnis product, including M_DIGITALE_FORMATE
    ''' set to "SHP+CSV"; the order items built in bevGetPrice and BEV_Abfrage carry their own CSV
    ''' value under the same key.
    ''' </summary>
    Private Shared Function bevGetParametersVerz()


        Dim piResult As Integer
        Dim oneParam As New BEVWSDL.Param
        Dim myParam(50) As BEVWSDL.Param
        ' Thirteen slots are created while nine are used, leaving room for four more parameters
        ' before this loop must grow.
        For i = 0 To 12
            myParam(i) = New BEVWSDL.Param()
        Next
        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_GSTVZ"
        myParam(piResult).valueId = "M_GSTVZ_1"

        piResult = piResult + 1


        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_EIGENTUEMER"
        myParam(piResult).valueId = "M_EIGENTUEMER_1"

        piResult = piResult + 1
        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_GESCHAEFTSFALL"
        myParam(piResult).valueId = "M_GESCHAEFTSFALL_1"

        piResult = piResult + 1
        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_ABGABEMEDIUM"
        myParam(piResult).valueId = "DIGITAL"

        piResult = piResult + 1
        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_ABGABEEINHEIT"
        myParam(piResult).valueId = "OBJEKT"

        piResult = piResult + 1
        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_DIGITALE_FORMATE"
        myParam(piResult).valueId = "SHP+CSV"

        piResult = piResult + 1
        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_LIEFERUNG"
        myParam(piResult).valueId = "ONLINE"

        piResult = piResult + 1
        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_MEHRPLATZNUTZ"
        myParam(piResult).valueId = "M_MEHRPLATZNUTZ_1_5"

        piResult = piResult + 1
        myParam(piResult).display = New Nullable(Of Boolean)(False)
        myParam(piResult).paramId = "M_PRODUKTINFO"
        myParam(piResult).valueId = "M_PRODUKTINFO_1"

        ' piResult ends at 8, so the returned array has nine elements.
        Dim retParam(piResult) As BEVWSDL.Param
        For i = 0 To piResult
            retParam(i) = myParam(i)
        Next
        Return retParam

    End Function

End Class
