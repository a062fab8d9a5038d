using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Runtime.Serialization;
using System;

namespace CloudPro.KAccount {
    [DebuggerStepThroughAttribute()]
    [GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [Serializable()]
    [DataContractAttribute(Name="AddSongToPlaylistRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests.Account")]
    public class AddSongToPlaylistRequest : SecuredRequest {
        [OptionalField()]
        private int PlaylistField;

        [OptionalField()]
        private int SongField;

        [DataMemberAttribute()]
        public int Playlist {
            get {
                return this.PlaylistField;
            }
            set {
                if ((this.PlaylistField.Equals(value) != true)) {
                    this.PlaylistField = value;
                    this.RaisePropertyChanged("Playlist");
                }
            }
        }

        [DataMemberAttribute()]
        public int Song {
            get {
                return this.SongField;
            }
            set {
                if ((this.SongField.Equals(value) != true)) {
                    this.SongField = value;
                    this.RaisePropertyChanged("Song");
                }
            }
        }
    }
}
