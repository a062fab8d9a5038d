using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Runtime.Serialization;
using System;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [Serializable()]
    [DataContractAttribute(Name="ModifyAccountRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests.Account")]
    public class ModifyAccountRequest : SecuredRequest {
    }
}
