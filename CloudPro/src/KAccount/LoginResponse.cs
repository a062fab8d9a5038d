using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Runtime.Serialization;
using System;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [Serializable()]
    [DataContractAttribute(Name="LoginResponse", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Account")]
    public class LoginResponse : Response {
        [OptionalField()]
        private bool AcceptedTermsField;

        [OptionalField()]
        private UserSubscriptionInfo SubscriptionField;

        [OptionalField()]
        private User UserAccountField;

        [OptionalField()]
        private string UserSessionField;

        [DataMemberAttribute()]
        public bool AcceptedTerms {
            get {
                return this.AcceptedTermsField;
            }
            set {
                if ((this.AcceptedTermsField.Equals(value) != true)) {
                    this.AcceptedTermsField = value;
                    this.RaisePropertyChanged("AcceptedTerms");
                }
            }
        }

        [DataMemberAttribute()]
        public UserSubscriptionInfo Subscription {
            get {
                return this.SubscriptionField;
            }
            set {
                if ((object.ReferenceEquals(this.SubscriptionField, value) != true)) {
                    this.SubscriptionField = value;
                    this.RaisePropertyChanged("Subscription");
                }
            }
        }

        [DataMemberAttribute()]
        public User UserAccount {
            get {
                return this.UserAccountField;
            }
            set {
                if ((object.ReferenceEquals(this.UserAccountField, value) != true)) {
                    this.UserAccountField = value;
                    this.RaisePropertyChanged("UserAccount");
                }
            }
        }

        [DataMemberAttribute()]
        public string UserSession {
            get {
                return this.UserSessionField;
            }
            set {
                if ((object.ReferenceEquals(this.UserSessionField, value) != true)) {
                    this.UserSessionField = value;
                    this.RaisePropertyChanged("UserSession");
                }
            }
        }
    }
}
