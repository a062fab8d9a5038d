using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Runtime.Serialization;
using System;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [Serializable()]
    [DataContractAttribute(Name="UserSubscriptionInfo", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.Data")]
    public class UserSubscriptionInfo : Subscription {
        [OptionalField()]
        private string BilledToField;

        [OptionalField()]
        private 
        int DaysLeftField;

        [OptionalField()]
        private 
        System.DateTime ExpiresField;

        [OptionalField()]
        private 
        System.DateTime SubscribedField;

        [DataMemberAttribute()]
        public string BilledTo {
            get {
                return this.BilledToField;
            }
            set {
                if ((object.ReferenceEquals(this.BilledToField, value) != true)) {
                    this.BilledToField = value;
                    this.RaisePropertyChanged("BilledTo");
                }
            }
        }

        [DataMemberAttribute()]
        public int DaysLeft {
            get {
                return this.DaysLeftField;
            }
            set {
                if ((this.DaysLeftField.Equals(value) != true)) {
                    this.DaysLeftField = value;
                    this.RaisePropertyChanged("DaysLeft");
                }
            }
        }

        [DataMemberAttribute()]
        public System.DateTime Expires {
            get {
                return this.ExpiresField;
            }
            set {
                if ((this.ExpiresField.Equals(value) != true)) {
                    this.ExpiresField = value;
                    this.RaisePropertyChanged("Expires");
                }
            }
        }

        [DataMemberAttribute()]
        public System.DateTime Subscribed {
            get {
                return this.SubscribedField;
            }
            set {
                if ((this.SubscribedField.Equals(value) != true)) {
                    this.SubscribedField = value;
                    this.RaisePropertyChanged("Subscribed");
                }
            }
        }
    }
}
