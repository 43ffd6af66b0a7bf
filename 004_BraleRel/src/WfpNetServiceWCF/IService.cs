#pragma warning disable 1591

namespace CalneRio.WfpNetServiceWCF {
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.ServiceContractAttribute(ConfigurationName="WfpNetServiceWCF.IService")]
    public interface IService {
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetData", ReplyAction="http://tempuri.org/IService/GetDataResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetDataResponse GetData(GetDataRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetData", ReplyAction="http://tempuri.org/IService/GetDataResponse")]
        System.Threading.Tasks.Task<GetDataResponse> GetDataAsync(GetDataRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetDataUsingDataContract", ReplyAction="http://tempuri.org/IService/GetDataUsingDataContractResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetDataUsingDataContractResponse GetDataUsingDataContract(GetDataUsingDataContractRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetDataUsingDataContract", ReplyAction="http://tempuri.org/IService/GetDataUsingDataContractResponse")]
        System.Threading.Tasks.Task<GetDataUsingDataContractResponse> GetDataUsingDataContractAsync(GetDataUsingDataContractRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/SelectSQL", ReplyAction="http://tempuri.org/IService/SelectSQLResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        SelectSQLResponse SelectSQL(SelectSQLRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/SelectSQL", ReplyAction="http://tempuri.org/IService/SelectSQLResponse")]
        System.Threading.Tasks.Task<SelectSQLResponse> SelectSQLAsync(SelectSQLRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Disp_Trans", ReplyAction="http://tempuri.org/IService/Disp_TransResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        Disp_TransResponse Disp_Trans(Disp_TransRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Disp_Trans", ReplyAction="http://tempuri.org/IService/Disp_TransResponse")]
        System.Threading.Tasks.Task<Disp_TransResponse> Disp_TransAsync(Disp_TransRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetNetLogistikDocuments", ReplyAction="http://tempuri.org/IService/GetNetLogistikDocumentsResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetNetLogistikDocumentsResponse GetNetLogistikDocuments(GetNetLogistikDocumentsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetNetLogistikDocuments", ReplyAction="http://tempuri.org/IService/GetNetLogistikDocumentsResponse")]
        System.Threading.Tasks.Task<GetNetLogistikDocumentsResponse> GetNetLogistikDocumentsAsync(GetNetLogistikDocumentsRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/SetNetLogistikDocuments", ReplyAction="http://tempuri.org/IService/SetNetLogistikDocumentsResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        SetNetLogistikDocumentsResponse SetNetLogistikDocuments(SetNetLogistikDocumentsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/SetNetLogistikDocuments", ReplyAction="http://tempuri.org/IService/SetNetLogistikDocumentsResponse")]
        System.Threading.Tasks.Task<SetNetLogistikDocumentsResponse> SetNetLogistikDocumentsAsync(SetNetLogistikDocumentsRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckUser", ReplyAction="http://tempuri.org/IService/CheckUserResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        CheckUserResponse CheckUser(CheckUserRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckUser", ReplyAction="http://tempuri.org/IService/CheckUserResponse")]
        System.Threading.Tasks.Task<CheckUserResponse> CheckUserAsync(CheckUserRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/test10", ReplyAction="http://tempuri.org/IService/test10Response")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        test10Response test10(test10Request request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/test10", ReplyAction="http://tempuri.org/IService/test10Response")]
        System.Threading.Tasks.Task<test10Response> test10Async(test10Request request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/test11", ReplyAction="http://tempuri.org/IService/test11Response")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        test11Response test11(test11Request request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/test11", ReplyAction="http://tempuri.org/IService/test11Response")]
        System.Threading.Tasks.Task<test11Response> test11Async(test11Request request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetDate", ReplyAction="http://tempuri.org/IService/GetDateResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetDateResponse GetDate(GetDateRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetDate", ReplyAction="http://tempuri.org/IService/GetDateResponse")]
        System.Threading.Tasks.Task<GetDateResponse> GetDateAsync(GetDateRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetAuftrag", ReplyAction="http://tempuri.org/IService/GetAuftragResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetAuftragResponse GetAuftrag(GetAuftragRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetAuftrag", ReplyAction="http://tempuri.org/IService/GetAuftragResponse")]
        System.Threading.Tasks.Task<GetAuftragResponse> GetAuftragAsync(GetAuftragRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/PutSW", ReplyAction="http://tempuri.org/IService/PutSWResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        PutSWResponse PutSW(PutSWRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/PutSW", ReplyAction="http://tempuri.org/IService/PutSWResponse")]
        System.Threading.Tasks.Task<PutSWResponse> PutSWAsync(PutSWRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Tabellen", ReplyAction="http://tempuri.org/IService/TabellenResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        TabellenResponse Tabellen(TabellenRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Tabellen", ReplyAction="http://tempuri.org/IService/TabellenResponse")]
        System.Threading.Tasks.Task<TabellenResponse> TabellenAsync(TabellenRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Transport", ReplyAction="http://tempuri.org/IService/TransportResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        TransportResponse Transport(TransportRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Transport", ReplyAction="http://tempuri.org/IService/TransportResponse")]
        System.Threading.Tasks.Task<TransportResponse> TransportAsync(TransportRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/UploadGPSTracking", ReplyAction="http://tempuri.org/IService/UploadGPSTrackingResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        UploadGPSTrackingResponse UploadGPSTracking(UploadGPSTrackingRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/UploadGPSTracking", ReplyAction="http://tempuri.org/IService/UploadGPSTrackingResponse")]
        System.Threading.Tasks.Task<UploadGPSTrackingResponse> UploadGPSTrackingAsync(UploadGPSTrackingRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/ListenPool", ReplyAction="http://tempuri.org/IService/ListenPoolResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        ListenPoolResponse ListenPool(ListenPoolRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/ListenPool", ReplyAction="http://tempuri.org/IService/ListenPoolResponse")]
        System.Threading.Tasks.Task<ListenPoolResponse> ListenPoolAsync(ListenPoolRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Poltererfassung", ReplyAction="http://tempuri.org/IService/PoltererfassungResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        PoltererfassungResponse Poltererfassung(PoltererfassungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/Poltererfassung", ReplyAction="http://tempuri.org/IService/PoltererfassungResponse")]
        System.Threading.Tasks.Task<PoltererfassungResponse> PoltererfassungAsync(PoltererfassungRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/PoltererfassungXml", ReplyAction="http://tempuri.org/IService/PoltererfassungXmlResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        PoltererfassungXmlResponse PoltererfassungXml(PoltererfassungXmlRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/PoltererfassungXml", ReplyAction="http://tempuri.org/IService/PoltererfassungXmlResponse")]
        System.Threading.Tasks.Task<PoltererfassungXmlResponse> PoltererfassungXmlAsync(PoltererfassungXmlRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckVersion", ReplyAction="http://tempuri.org/IService/CheckVersionResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        CheckVersionResponse CheckVersion(CheckVersionRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckVersion", ReplyAction="http://tempuri.org/IService/CheckVersionResponse")]
        System.Threading.Tasks.Task<CheckVersionResponse> CheckVersionAsync(CheckVersionRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CreateFertigmeldung", ReplyAction="http://tempuri.org/IService/CreateFertigmeldungResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        CreateFertigmeldungResponse CreateFertigmeldung(CreateFertigmeldungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CreateFertigmeldung", ReplyAction="http://tempuri.org/IService/CreateFertigmeldungResponse")]
        System.Threading.Tasks.Task<CreateFertigmeldungResponse> CreateFertigmeldungAsync(CreateFertigmeldungRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/RemovePolterFromFertigmeldung", ReplyAction="http://tempuri.org/IService/RemovePolterFromFertigmeldungResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        RemovePolterFromFertigmeldungResponse RemovePolterFromFertigmeldung(RemovePolterFromFertigmeldungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/RemovePolterFromFertigmeldung", ReplyAction="http://tempuri.org/IService/RemovePolterFromFertigmeldungResponse")]
        System.Threading.Tasks.Task<RemovePolterFromFertigmeldungResponse> RemovePolterFromFertigmeldungAsync(RemovePolterFromFertigmeldungRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/DeletePolters", ReplyAction="http://tempuri.org/IService/DeletePoltersResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        DeletePoltersResponse DeletePolters(DeletePoltersRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/DeletePolters", ReplyAction="http://tempuri.org/IService/DeletePoltersResponse")]
        System.Threading.Tasks.Task<DeletePoltersResponse> DeletePoltersAsync(DeletePoltersRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/SWNet", ReplyAction="http://tempuri.org/IService/SWNetResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        SWNetResponse SWNet(SWNetRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/SWNet", ReplyAction="http://tempuri.org/IService/SWNetResponse")]
        System.Threading.Tasks.Task<SWNetResponse> SWNetAsync(SWNetRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/WfpNetTransport", ReplyAction="http://tempuri.org/IService/WfpNetTransportResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WfpNetTransportResponse WfpNetTransport(WfpNetTransportRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/WfpNetTransport", ReplyAction="http://tempuri.org/IService/WfpNetTransportResponse")]
        System.Threading.Tasks.Task<WfpNetTransportResponse> WfpNetTransportAsync(WfpNetTransportRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/WASP_Poltererfassung", ReplyAction="http://tempuri.org/IService/WASP_PoltererfassungResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WASP_PoltererfassungResponse WASP_Poltererfassung(WASP_PoltererfassungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/WASP_Poltererfassung", ReplyAction="http://tempuri.org/IService/WASP_PoltererfassungResponse")]
        System.Threading.Tasks.Task<WASP_PoltererfassungResponse> WASP_PoltererfassungAsync(WASP_PoltererfassungRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetPolterFromNetlogistik", ReplyAction="http://tempuri.org/IService/GetPolterFromNetlogistikResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetPolterFromNetlogistikResponse GetPolterFromNetlogistik(GetPolterFromNetlogistikRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetPolterFromNetlogistik", ReplyAction="http://tempuri.org/IService/GetPolterFromNetlogistikResponse")]
        System.Threading.Tasks.Task<GetPolterFromNetlogistikResponse> GetPolterFromNetlogistikAsync(GetPolterFromNetlogistikRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetFertigmeldung", ReplyAction="http://tempuri.org/IService/GetFertigmeldungResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetFertigmeldungResponse GetFertigmeldung(GetFertigmeldungRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetFertigmeldung", ReplyAction="http://tempuri.org/IService/GetFertigmeldungResponse")]
        System.Threading.Tasks.Task<GetFertigmeldungResponse> GetFertigmeldungAsync(GetFertigmeldungRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetStammAdr", ReplyAction="http://tempuri.org/IService/GetStammAdrResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetStammAdrResponse GetStammAdr(GetStammAdrRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetStammAdr", ReplyAction="http://tempuri.org/IService/GetStammAdrResponse")]
        System.Threading.Tasks.Task<GetStammAdrResponse> GetStammAdrAsync(GetStammAdrRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetStammdaten", ReplyAction="http://tempuri.org/IService/GetStammdatenResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetStammdatenResponse GetStammdaten(GetStammdatenRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetStammdaten", ReplyAction="http://tempuri.org/IService/GetStammdatenResponse")]
        System.Threading.Tasks.Task<GetStammdatenResponse> GetStammdatenAsync(GetStammdatenRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetWebFirma", ReplyAction="http://tempuri.org/IService/GetWebFirmaResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetWebFirmaResponse GetWebFirma(GetWebFirmaRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetWebFirma", ReplyAction="http://tempuri.org/IService/GetWebFirmaResponse")]
        System.Threading.Tasks.Task<GetWebFirmaResponse> GetWebFirmaAsync(GetWebFirmaRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/UbergabePolter", ReplyAction="http://tempuri.org/IService/UbergabePolterResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        UbergabePolterResponse UbergabePolter(UbergabePolterRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/UbergabePolter", ReplyAction="http://tempuri.org/IService/UbergabePolterResponse")]
        System.Threading.Tasks.Task<UbergabePolterResponse> UbergabePolterAsync(UbergabePolterRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetWfpNetCommTransport", ReplyAction="http://tempuri.org/IService/GetWfpNetCommTransportResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetWfpNetCommTransportResponse GetWfpNetCommTransport(GetWfpNetCommTransportRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/GetWfpNetCommTransport", ReplyAction="http://tempuri.org/IService/GetWfpNetCommTransportResponse")]
        System.Threading.Tasks.Task<GetWfpNetCommTransportResponse> GetWfpNetCommTransportAsync(GetWfpNetCommTransportRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckProjectVersion", ReplyAction="http://tempuri.org/IService/CheckProjectVersionResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        CheckProjectVersionResponse CheckProjectVersion(CheckProjectVersionRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/CheckProjectVersion", ReplyAction="http://tempuri.org/IService/CheckProjectVersionResponse")]
        System.Threading.Tasks.Task<CheckProjectVersionResponse> CheckProjectVersionAsync(CheckProjectVersionRequest request);
        
        // CODEGEN: Ref. gener. mit XmlSerializer
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/ProjectUpgrade", ReplyAction="http://tempuri.org/IService/ProjectUpgradeResponse")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        ProjectUpgradeResponse ProjectUpgrade(ProjectUpgradeRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/IService/ProjectUpgrade", ReplyAction="http://tempuri.org/IService/ProjectUpgradeResponse")]
        System.Threading.Tasks.Task<ProjectUpgradeResponse> ProjectUpgradeAsync(ProjectUpgradeRequest request);
    }
}
