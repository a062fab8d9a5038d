using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Runtime.Serialization;
using System;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [Serializable()]
    [DataContractAttribute(Name="SecuredRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests")]
    [KnownTypeAttribute(typeof(RedeemPromotionCodeRequest))]
    [KnownTypeAttribute(typeof(AddSongToPlaylistRequest))]
    [KnownTypeAttribute(typeof(ModifyAccountRequest))]
    public class SecuredRequest : Request {
        [OptionalField()]
        private string SessionField;

        [DataMemberAttribute()]
        public string Session {
            get {
                return this.SessionField;
            }
            set {
                if ((object.ReferenceEquals(this.SessionField, value) != true)) {
                    this.SessionField = value;
                    this.RaisePropertyChanged("Session");
                }
            }
        }
    }
}
