namespace CloudPro.KLibrary {
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="Request", Namespace="http://schemas.datacontract.org/2004/07/API.Requests")]
    [System.SerializableAttribute()]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.BundleTrackRequest))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.SecuredRequest))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.FileRequest))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.TrackFileRequest))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.BundleFileRequest))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.PlaylistTrackRequest))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.SearchRequest))]
    public class Request : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DeveloperKeyField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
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
        
        [field:System.NonSerializedAttribute()]
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="Response", Namespace="http://schemas.datacontract.org/2004/07/API.Responses")]
    [System.SerializableAttribute()]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.SongFileResponse))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.TrackFileResponse))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.BundleFileResponse))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.BundleTrackResponse))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.CatalogURLResponse))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.SearchResponse))]
    public class Response : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string MessageField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private bool SuccessField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string Message {
            get {
                return this.MessageField;
            }
            set {
                if ((object.ReferenceEquals(this.MessageField, value) != true)) {
                    this.MessageField = value;
                    this.RaisePropertyChanged("Message");
                }
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public bool Success {
            get {
                return this.SuccessField;
            }
            set {
                if ((this.SuccessField.Equals(value) != true)) {
                    this.SuccessField = value;
                    this.RaisePropertyChanged("Success");
                }
            }
        }
        
        [field:System.NonSerializedAttribute()]
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="SongFileResponse", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Library")]
    [System.SerializableAttribute()]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.TrackFileResponse))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.BundleFileResponse))]
    public class SongFileResponse : CloudPro.KLibrary.Response {
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private CloudPro.KLibrary.FileData DataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private CloudPro.KLibrary.DownloadDetails DownloadDetailsField;
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public CloudPro.KLibrary.FileData Data {
            get {
                return this.DataField;
            }
            set {
                if ((object.ReferenceEquals(this.DataField, value) != true)) {
                    this.DataField = value;
                    this.RaisePropertyChanged("Data");
                }
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public CloudPro.KLibrary.DownloadDetails DownloadDetails {
            get {
                return this.DownloadDetailsField;
            }
            set {
                if ((object.ReferenceEquals(this.DownloadDetailsField, value) != true)) {
                    this.DownloadDetailsField = value;
                    this.RaisePropertyChanged("DownloadDetails");
                }
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="BundleFileResponse", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Library")]
    [System.SerializableAttribute()]
    public class BundleFileResponse : CloudPro.KLibrary.SongFileResponse {
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="FileData", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.FileHandlers")]
    [System.SerializableAttribute()]
    public class FileData : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string URLField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string URL {
            get {
                return this.URLField;
            }
            set {
                if ((object.ReferenceEquals(this.URLField, value) != true)) {
                    this.URLField = value;
                    this.RaisePropertyChanged("URL");
                }
            }
        }
        
        [field:System.NonSerializedAttribute()]
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="DownloadDetails", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.FileHandlers")]
    [System.SerializableAttribute()]
    public class DownloadDetails : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private CloudPro.KLibrary.Song[] FilesField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public CloudPro.KLibrary.Song[] Files {
            get {
                return this.FilesField;
            }
            set {
                if ((object.ReferenceEquals(this.FilesField, value) != true)) {
                    this.FilesField = value;
                    this.RaisePropertyChanged("Files");
                }
            }
        }
        
        [field:System.NonSerializedAttribute()]
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="Song", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.Data")]
    [System.SerializableAttribute()]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.SongSearch))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.SongData))]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(CloudPro.KLibrary.PlaylistData))]
    public class Song : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private bool AvailableField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private int IDField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string InternalIDField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TitleField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public bool Available {
            get {
                return this.AvailableField;
            }
            set {
                if ((this.AvailableField.Equals(value) != true)) {
                    this.AvailableField = value;
                    this.RaisePropertyChanged("Available");
                }
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public int ID {
            get {
                return this.IDField;
            }
            set {
                if ((this.IDField.Equals(value) != true)) {
                    this.IDField = value;
                    this.RaisePropertyChanged("ID");
                }
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string InternalID {
            get {
                return this.InternalIDField;
            }
            set {
                if ((object.ReferenceEquals(this.InternalIDField, value) != true)) {
                    this.InternalIDField = value;
                    this.RaisePropertyChanged("InternalID");
                }
            }
        }
        
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public string Title {
            get {
                return this.TitleField;
            }
            set {
                if ((object.ReferenceEquals(this.TitleField, value) != true)) {
                    this.TitleField = value;
                    this.RaisePropertyChanged("Title");
                }
            }
        }
        
        [field:System.NonSerializedAttribute()]
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    public class LibraryClient : System.ServiceModel.ClientBase<CloudPro.KLibrary.ILibrary>, CloudPro.KLibrary.ILibrary {
        
        public LibraryClient() {
        }
        
        public LibraryClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public LibraryClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public LibraryClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public LibraryClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        public CloudPro.KLibrary.SearchResponse SearchLibrary(CloudPro.KLibrary.SearchRequest request) {
            return base.Channel.SearchLibrary(request);
        }
        
        public CloudPro.KLibrary.SearchResponse GetTopPlayed() {
            return base.Channel.GetTopPlayed();
        }
        
        public CloudPro.KLibrary.SearchResponse GetNewTracks() {
            return base.Channel.GetNewTracks();
        }
        
        public CloudPro.KLibrary.TrackFileResponse GetTrackFile(CloudPro.KLibrary.TrackFileRequest request) {
            return base.Channel.GetTrackFile(request);
        }
        
        public CloudPro.KLibrary.BundleTrackResponse GetBundleTracks(CloudPro.KLibrary.BundleTrackRequest request) {
            return base.Channel.GetBundleTracks(request);
        }
        
        public CloudPro.KLibrary.BundleFileResponse GetBundleFile(CloudPro.KLibrary.BundleFileRequest request) {
            return base.Channel.GetBundleFile(request);
        }
        
        public CloudPro.KLibrary.SearchResponse GetPlaylistTracks(CloudPro.KLibrary.PlaylistTrackRequest request) {
            return base.Channel.GetPlaylistTracks(request);
        }
        
        public CloudPro.KLibrary.CatalogURLResponse GetCatalogURL(CloudPro.KLibrary.Request request) {
            return base.Channel.GetCatalogURL(request);
        }
    }
}
