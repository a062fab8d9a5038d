using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Runtime.Serialization;
using System;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [Serializable()]
    [DataContractAttribute(Name="PlaylistResponse", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Account")]
    public class PlaylistResponse : Response {
        [OptionalField()]
        private Playlist[] PlaylistsField;

        [DataMemberAttribute()]
        public Playlist[] Playlists {
            get {
                return this.PlaylistsField;
            }
            set {
                if ((object.ReferenceEquals(this.PlaylistsField, value) != true)) {
                    this.PlaylistsField = value;
                    this.RaisePropertyChanged("Playlists");
                }
            }
        }
    }
}
