namespace CalneRio.XrechValidationPeppol {
    using System;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://peppol.helger.com/ws/documentvalidationservice/201701/")]
    public enum ErrorLevelType {
        
        SUCCESS,
        
        WARN,
        
        ERROR,
        
        fatal,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://peppol.helger.com/ws/documentvalidationservice/201701/")]
    public enum TriStateType {
        
        @true,
        
        @false,
        
        undefined,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://tempuri.org/")]
    public partial class validateResponse : object, System.ComponentModel.INotifyPropertyChanged {
        
        private bool validField;
        
        private bool validFieldSpecified;
        
        public bool valid {
            get {
                return this.validField;
            }
            set {
                this.validField = value;
                this.RaisePropertyChanged("valid");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool validSpecified {
            get {
                return this.validFieldSpecified;
            }
            set {
                this.validFieldSpecified = value;
                this.RaisePropertyChanged("validSpecified");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "2.2.0-preview1.23462.5")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://peppol.helger.com/ws/documentvalidationservice/201701/", ConfigurationName="XrechValidationPeppol.WSDVSPort")]
    public interface WSDVSPort {
        
        [System.ServiceModel.OperationContractAttribute(Action="validate", ReplyAction="*")]
        [System.ServiceModel.FaultContractAttribute(typeof(string), Action="validate", Name="validateErrorFault")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        validateResponse validate(validateRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="validate", ReplyAction="*")]
        System.Threading.Tasks.Task<validateResponse> validateAsync(validateRequest request);
    }
}
