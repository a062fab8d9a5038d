using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Runtime.Serialization;
using System;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [Serializable()]
    [DataContractAttribute(Name="RedeemPromotionCodeRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests.Account")]
    public class RedeemPromotionCodeRequest : SecuredRequest {
        [OptionalField()]
        private string CodeField;

        [DataMemberAttribute()]
        public string Code {
            get {
                return this.CodeField;
            }
            set {
                if ((object.ReferenceEquals(this.CodeField, value) != true)) {
                    this.CodeField = value;
                    this.RaisePropertyChanged("Code");
                }
            }
        }
    }
}
