using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Runtime.Serialization;
using System;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [Serializable()]
    [DataContractAttribute(Name="RedeemPromotionCodeResponse", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Account")]
    public class RedeemPromotionCodeResponse : Response {
        [OptionalField()]
        private int BundleCreditsField;

        [OptionalField()]
        private decimal CreditAmountField;

        [OptionalField()]
        private int SongCreditsField;

        [DataMemberAttribute()]
        public int BundleCredits {
            get {
                return this.BundleCreditsField;
            }
            set {
                if ((this.BundleCreditsField.Equals(value) != true)) {
                    this.BundleCreditsField = value;
                    this.RaisePropertyChanged("BundleCredits");
                }
            }
        }

        [DataMemberAttribute()]
        public decimal CreditAmount {
            get {
                return this.CreditAmountField;
            }
            set {
                if ((this.CreditAmountField.Equals(value) != true)) {
                    this.CreditAmountField = value;
                    this.RaisePropertyChanged("CreditAmount");
                }
            }
        }

        [DataMemberAttribute()]
        public int SongCredits {
            get {
                return this.SongCreditsField;
            }
            set {
                if ((this.SongCreditsField.Equals(value) != true)) {
                    this.SongCreditsField = value;
                    this.RaisePropertyChanged("SongCredits");
                }
            }
        }
    }
}
