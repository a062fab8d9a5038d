namespace CloudPro.KLibrary {
    using System.Runtime.Serialization;
    using System;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="FileProtocol", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.FileHandlers")]
    public enum FileProtocol : int {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        RTMP = 0,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        HTTP = 1,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="FileType", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.FileHandlers")]
    public enum FileType : int {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        MP3 = 0,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        CDG = 1,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        MP4_720 = 2,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        MP4_480 = 3,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        MP4_240 = 4,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        MP3_G_Zip = 5,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        AllStarGuitar = 6,
    }
    
    /// <summary>
    /// What usage the file is being used for, i.e. streaming or download.
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="FileUse", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.FileHandlers")]
    public enum FileUse : int {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Download = 0,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Stream = 1,
    }
    
    /// <summary>
    /// Library search input type
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="SearchItems", Namespace="http://schemas.datacontract.org/2004/07/API.Requests.Library")]
    public enum SearchItems : int {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Title = 0,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Artist = 1,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Genre = 2,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Lyrics = 3,
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="PlaylistData", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.Data")]
    [System.SerializableAttribute()]
    public class PlaylistData : CloudPro.KLibrary.SongSearch {
        
        private int Playlistk__BackingFieldField;
        
        [global::System.Runtime.Serialization.DataMemberAttribute(Name="<Playlist>k__BackingField", IsRequired=true)]
        public int Playlistk__BackingField {
            get {
                return this.Playlistk__BackingFieldField;
            }
            set {
                if ((this.Playlistk__BackingFieldField.Equals(value) != true)) {
                    this.Playlistk__BackingFieldField = value;
                    this.RaisePropertyChanged("Playlistk__BackingField");
                }
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="SongData", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.Data")]
    [System.SerializableAttribute()]
    public class SongData : CloudPro.KLibrary.Song {
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ArtistNameField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string GenreNameField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string KeyNameField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string MixNameField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string SignatureNameField;
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string ArtistName {
            get {
                return this.ArtistNameField;
            }
            set {
                if ((object.ReferenceEquals(this.ArtistNameField, value) != true)) {
                    this.ArtistNameField = value;
                    this.RaisePropertyChanged("ArtistName");
                }
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string GenreName {
            get {
                return this.GenreNameField;
            }
            set {
                if ((object.ReferenceEquals(this.GenreNameField, value) != true)) {
                    this.GenreNameField = value;
                    this.RaisePropertyChanged("GenreName");
                }
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string KeyName {
            get {
                return this.KeyNameField;
            }
            set {
                if ((object.ReferenceEquals(this.KeyNameField, value) != true)) {
                    this.KeyNameField = value;
                    this.RaisePropertyChanged("KeyName");
                }
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string MixName {
            get {
                return this.MixNameField;
            }
            set {
                if ((object.ReferenceEquals(this.MixNameField, value) != true)) {
                    this.MixNameField = value;
                    this.RaisePropertyChanged("MixName");
                }
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string SignatureName {
            get {
                return this.SignatureNameField;
            }
            set {
                if ((object.ReferenceEquals(this.SignatureNameField, value) != true)) {
                    this.SignatureNameField = value;
                    this.RaisePropertyChanged("SignatureName");
                }
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(ConfigurationName="KLibrary.ILibrary")]
    public interface ILibrary {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ILibrary/SearchLibrary", ReplyAction="http://tempuri.org/ILibrary/SearchLibraryResponse")]
        CloudPro.KLibrary.SearchResponse SearchLibrary(CloudPro.KLibrary.SearchRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ILibrary/GetTopPlayed", ReplyAction="http://tempuri.org/ILibrary/GetTopPlayedResponse")]
        CloudPro.KLibrary.SearchResponse GetTopPlayed();
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ILibrary/GetNewTracks", ReplyAction="http://tempuri.org/ILibrary/GetNewTracksResponse")]
        CloudPro.KLibrary.SearchResponse GetNewTracks();
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ILibrary/GetTrackFile", ReplyAction="http://tempuri.org/ILibrary/GetTrackFileResponse")]
        CloudPro.KLibrary.TrackFileResponse GetTrackFile(CloudPro.KLibrary.TrackFileRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ILibrary/GetBundleTracks", ReplyAction="http://tempuri.org/ILibrary/GetBundleTracksResponse")]
        CloudPro.KLibrary.BundleTrackResponse GetBundleTracks(CloudPro.KLibrary.BundleTrackRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ILibrary/GetBundleFile", ReplyAction="http://tempuri.org/ILibrary/GetBundleFileResponse")]
        CloudPro.KLibrary.BundleFileResponse GetBundleFile(CloudPro.KLibrary.BundleFileRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ILibrary/GetPlaylistTracks", ReplyAction="http://tempuri.org/ILibrary/GetPlaylistTracksResponse")]
        CloudPro.KLibrary.SearchResponse GetPlaylistTracks(CloudPro.KLibrary.PlaylistTrackRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://tempuri.org/ILibrary/GetCatalogURL", ReplyAction="http://tempuri.org/ILibrary/GetCatalogURLResponse")]
        CloudPro.KLibrary.CatalogURLResponse GetCatalogURL(CloudPro.KLibrary.Request request);
    }
}
