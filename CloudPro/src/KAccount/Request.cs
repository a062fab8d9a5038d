using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.Serialization;
using System;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [Serializable()]
    [DataContractAttribute(Name="Request", Namespace="http://schemas.datacontract.org/2004/07/API.Requests")]
    [KnownTypeAttribute(typeof(LoginRequest))]
    [KnownTypeAttribute(typeof(SecuredRequest))]
    [KnownTypeAttribute(typeof(RedeemPromotionCodeRequest))]
    [KnownTypeAttribute(typeof(AddSongToPlaylistRequest))]
    [KnownTypeAttribute(typeof(ModifyAccountRequest))]
    public class Request : object, IExtensibleDataObject, INotifyPropertyChanged {
        [NonSerialized()]
        private ExtensionDataObject extensionDataField;

        [OptionalField()]
        private string DeveloperKeyField;

        [Browsable(false)]
        public ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }

        [DataMemberAttribute()]
        public string DeveloperKey {
            get {
                return this.DeveloperKeyField;
            }
            set {
                if ((object.ReferenceEquals(this.DeveloperKeyField, value) != true)) {
                    this.DeveloperKeyField = value;
                    this.RaisePropertyChanged("DeveloperKey");
                }
            }
        }

        [field: NonSerialized()]
        public event PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName) {
            PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
