namespace CloudPro.KLibrary
{
    using System.Diagnostics;
    using System.Runtime.Serialization;
    using System;

    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="BundleTrackRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests.Library")]
    [Serializable()]
    public class BundleTrackRequest : Request
    {
        
        [OptionalField()]
        private int BundleIDField;
        
        [DataMemberAttribute()]
        public int BundleID
        {
            get
            {
                return this.BundleIDField;
            }
            set
            {
                if ((this.BundleIDField.Equals(value) != true))
                {
                    this.BundleIDField = value;
                    this.RaisePropertyChanged("BundleID");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="SecuredRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests")]
    [KnownTypeAttribute(typeof(CloudPro.KLibrary.FileRequest))]
    [KnownTypeAttribute(typeof(CloudPro.KLibrary.TrackFileRequest))]
    [KnownTypeAttribute(typeof(CloudPro.KLibrary.BundleFileRequest))]
    [KnownTypeAttribute(typeof(CloudPro.KLibrary.PlaylistTrackRequest))]
    [Serializable()]
    public class SecuredRequest : Request
    {
        
        [OptionalField()]
        private string SessionField;
        
        [DataMemberAttribute()]
        public string Session
        {
            get
            {
                return this.SessionField;
            }
            set
            {
                if ((object.ReferenceEquals(this.SessionField, value) != true))
                {
                    this.SessionField = value;
                    this.RaisePropertyChanged("Session");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="FileRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests.Library")]
    [KnownTypeAttribute(typeof(CloudPro.KLibrary.TrackFileRequest))]
    [KnownTypeAttribute(typeof(CloudPro.KLibrary.BundleFileRequest))]
    [Serializable()]
    public class FileRequest : SecuredRequest
    {
        
        [OptionalField()]
        private CloudPro.KLibrary.FileType FileTypeField;
        
        [OptionalField()]
        private System.Nullable<int> PaymentMethodField;
        
        [OptionalField()]
        private CloudPro.KLibrary.FileProtocol ProtocolField;
        
        [OptionalField()]
        private CloudPro.KLibrary.FileUse UseField;
        
        [DataMemberAttribute()]
        public CloudPro.KLibrary.FileType FileType
        {
            get
            {
                return this.FileTypeField;
            }
            set
            {
                if ((this.FileTypeField.Equals(value) != true))
                {
                    this.FileTypeField = value;
                    this.RaisePropertyChanged("FileType");
                }
            }
        }
        
        [DataMemberAttribute()]
        public System.Nullable<int> PaymentMethod
        {
            get
            {
                return this.PaymentMethodField;
            }
            set
            {
                if ((this.PaymentMethodField.Equals(value) != true))
                {
                    this.PaymentMethodField = value;
                    this.RaisePropertyChanged("PaymentMethod");
                }
            }
        }
        
        [DataMemberAttribute()]
        public CloudPro.KLibrary.FileProtocol Protocol
        {
            get
            {
                return this.ProtocolField;
            }
            set
            {
                if ((this.ProtocolField.Equals(value) != true))
                {
                    this.ProtocolField = value;
                    this.RaisePropertyChanged("Protocol");
                }
            }
        }
        
        [DataMemberAttribute()]
        public CloudPro.KLibrary.FileUse Use
        {
            get
            {
                return this.UseField;
            }
            set
            {
                if ((this.UseField.Equals(value) != true))
                {
                    this.UseField = value;
                    this.RaisePropertyChanged("Use");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="TrackFileRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests.Library")]
    [Serializable()]
    public class TrackFileRequest : FileRequest
    {
        
        [OptionalField()]
        private int SongField;
        
        [DataMemberAttribute()]
        public int Song
        {
            get
            {
                return this.SongField;
            }
            set
            {
                if ((this.SongField.Equals(value) != true))
                {
                    this.SongField = value;
                    this.RaisePropertyChanged("Song");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="BundleFileRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests.Library")]
    [Serializable()]
    public class BundleFileRequest : FileRequest
    {
        
        [OptionalField()]
        private int BundleField;
        
        [DataMemberAttribute()]
        public int Bundle
        {
            get
            {
                return this.BundleField;
            }
            set
            {
                if ((this.BundleField.Equals(value) != true))
                {
                    this.BundleField = value;
                    this.RaisePropertyChanged("Bundle");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="PlaylistTrackRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Library")]
    [Serializable()]
    public class PlaylistTrackRequest : SecuredRequest
    {
        
        [OptionalField()]
        private int PlaylistIDField;
        
        [DataMemberAttribute()]
        public int PlaylistID
        {
            get
            {
                return this.PlaylistIDField;
            }
            set
            {
                if ((this.PlaylistIDField.Equals(value) != true))
                {
                    this.PlaylistIDField = value;
                    this.RaisePropertyChanged("PlaylistID");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="SearchRequest", Namespace="http://schemas.datacontract.org/2004/07/API.Requests.Library")]
    [Serializable()]
    public class SearchRequest : Request
    {
        
        [OptionalField()]
        private string QueryField;
        
        [OptionalField()]
        private CloudPro.KLibrary.SearchItems SearchCriteriaField;
        
        [DataMemberAttribute()]
        public string Query
        {
            get
            {
                return this.QueryField;
            }
            set
            {
                if ((object.ReferenceEquals(this.QueryField, value) != true))
                {
                    this.QueryField = value;
                    this.RaisePropertyChanged("Query");
                }
            }
        }
        
        [DataMemberAttribute()]
        public CloudPro.KLibrary.SearchItems SearchCriteria
        {
            get
            {
                return this.SearchCriteriaField;
            }
            set
            {
                if ((this.SearchCriteriaField.Equals(value) != true))
                {
                    this.SearchCriteriaField = value;
                    this.RaisePropertyChanged("SearchCriteria");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="TrackFileResponse", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Library")]
    [Serializable()]
    public class TrackFileResponse : CloudPro.KLibrary.SongFileResponse
    {
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="BundleTrackResponse", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Library")]
    [Serializable()]
    public class BundleTrackResponse : Response
    {
        
        [OptionalField()]
        private SongData[] ResultsField;
        
        [DataMemberAttribute()]
        public SongData[] Results
        {
            get
            {
                return this.ResultsField;
            }
            set
            {
                if ((object.ReferenceEquals(this.ResultsField, value) != true))
                {
                    this.ResultsField = value;
                    this.RaisePropertyChanged("Results");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="CatalogURLResponse", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Library")]
    [Serializable()]
    public class CatalogURLResponse : Response
    {
        
        [OptionalField()]
        private string URLField;
        
        [DataMemberAttribute()]
        public string URL
        {
            get
            {
                return this.URLField;
            }
            set
            {
                if ((object.ReferenceEquals(this.URLField, value) != true))
                {
                    this.URLField = value;
                    this.RaisePropertyChanged("URL");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="SearchResponse", Namespace="http://schemas.datacontract.org/2004/07/API.Responses.Library")]
    [Serializable()]
    public class SearchResponse : Response
    {
        
        [OptionalField()]
        private SongSearch[] ResultsField;
        
        [DataMemberAttribute()]
        public SongSearch[] Results
        {
            get
            {
                return this.ResultsField;
            }
            set
            {
                if ((object.ReferenceEquals(this.ResultsField, value) != true))
                {
                    this.ResultsField = value;
                    this.RaisePropertyChanged("Results");
                }
            }
        }
    }
    
    [DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")]
    [DataContractAttribute(Name="SongSearch", Namespace="http://schemas.datacontract.org/2004/07/StreamingBase.Data")]
    [KnownTypeAttribute(typeof(CloudPro.KLibrary.PlaylistData))]
    [Serializable()]
    public class SongSearch : CloudPro.KLibrary.Song
    {
        
        [OptionalField()]
        private string ArtistNameField;
        
        [OptionalField()]
        private string GenreNameField;
        
        [OptionalField()]
        private string KeyNameField;
        
        [OptionalField()]
        private string MixNameField;
        
        [OptionalField()]
        private string SignatureNameField;
        
        [DataMemberAttribute()]
        public string ArtistName
        {
            get
            {
                return this.ArtistNameField;
            }
            set
            {
                if ((object.ReferenceEquals(this.ArtistNameField, value) != true))
                {
                    this.ArtistNameField = value;
                    this.RaisePropertyChanged("ArtistName");
                }
            }
        }
        
        [DataMemberAttribute()]
        public string GenreName
        {
            get
            {
                return this.GenreNameField;
            }
            set
            {
                if ((object.ReferenceEquals(this.GenreNameField, value) != true))
                {
                    this.GenreNameField = value;
                    this.RaisePropertyChanged("GenreName");
                }
            }
        }
        
        [DataMemberAttribute()]
        public string KeyName
        {
            get
            {
                return this.KeyNameField;
            }
            set
            {
                if ((object.ReferenceEquals(this.KeyNameField, value) != true))
                {
                    this.KeyNameField = value;
                    this.RaisePropertyChanged("KeyName");
                }
            }
        }
        
        [DataMemberAttribute()]
        public string MixName
        {
            get
            {
                return this.MixNameField;
            }
            set
            {
                if ((object.ReferenceEquals(this.MixNameField, value) != true))
                {
                    this.MixNameField = value;
                    this.RaisePropertyChanged("MixName");
                }
            }
        }
        
        [DataMemberAttribute()]
        public string SignatureName
        {
            get
            {
                return this.SignatureNameField;
            }
            set
            {
                if ((object.ReferenceEquals(this.SignatureNameField, value) != true))
                {
                    this.SignatureNameField = value;
                    this.RaisePropertyChanged("SignatureName");
                }
            }
        }
    }
}
