// Stand-in for the cloud catalogue service behind CloudPro (the IAccount and ILibrary contracts over
// basicHttpBinding): signs users in from data/users.txt, hands out the catalogue zip built from data/tracks.txt,
// and answers a track's file details (files served by WebServer.cs) for a live session of a subscribed user.
using System;
using System.Collections.Generic;
using System.Linq;
using System.ServiceModel;
using CloudPro.KAccount;
using CloudPro.KLibrary;

namespace CloudServices
{
    [ServiceBehavior(InstanceContextMode = InstanceContextMode.Single, ConcurrencyMode = ConcurrencyMode.Multiple)]
    public class CatalogueService : IAccount, ILibrary
    {
        private static readonly TimeSpan SessionLife = TimeSpan.FromHours(1);
        private readonly Dictionary<string, Tuple<string, DateTime>> Sessions = new Dictionary<string, Tuple<string, DateTime>>();

        public LoginResponse LoginUser(LoginRequest request)
        {
            string[] User;
            if (request.UserName == null || !Program.Users.TryGetValue(request.UserName, out User) || User[1] != request.Password)
                return new LoginResponse { Success = false, Message = "The user name or password is incorrect." };
            string Session = Guid.NewGuid().ToString("N");
            lock (Sessions) Sessions[Session] = Tuple.Create(User[0], DateTime.Now);
            return new LoginResponse { Success = true, UserSession = Session };
        }

        public CatalogURLResponse GetCatalogURL(CloudPro.KLibrary.Request request)
        {
            return new CatalogURLResponse { Success = true, URL = Program.HttpBase + "files/CBK_Cat.zip" };
        }

        public TrackFileResponse GetTrackFile(TrackFileRequest request)
        {
            Tuple<string, DateTime> Session = null;
            lock (Sessions)
                if (request.Session == null || !Sessions.TryGetValue(request.Session, out Session) || DateTime.Now - Session.Item2 > SessionLife)
                    return new TrackFileResponse { Success = false, Message = "The session specified has expired <br>Please login sign-in to get a new session" };
            Track Track = Program.Tracks.FirstOrDefault(t => t.ID == request.Song);
            string Extension = request.FileType == FileType.MP3 ? "mp3" : request.FileType == FileType.CDG ? "cdg" : null;
            if (Track == null || Extension == null || !Track.Available)
                return new TrackFileResponse { Success = false, Message = "The file you requested is not currently available!" };
            // Only a subscribed user may download: anyone else is told the track is not available to them and gets no link.
            bool Subscribed = Program.IsSubscribed(Session.Item1);
            return new TrackFileResponse
            {
                Success = true,
                Data = new FileData { URL = Subscribed ? Program.HttpBase + "files/" + Uri.EscapeDataString(Track.InternalID) + "." + Extension : "" },
                DownloadDetails = new DownloadDetails { Files = new Song[] { new Song { ID = Track.ID, InternalID = Track.InternalID, Title = Track.Title, Available = Subscribed } } }
            };
        }

        // Calls the program never makes.
        public CloudPro.KAccount.Response ModifyUserAccount(ModifyAccountRequest request) { throw new NotSupportedException(); }
        public CloudPro.KAccount.Response CancelUserSubscription(CloudPro.KAccount.SecuredRequest request) { throw new NotSupportedException(); }
        public RedeemPromotionCodeResponse RedeemPromotionCode(RedeemPromotionCodeRequest request) { throw new NotSupportedException(); }
        public PlaylistResponse GetUserPlaylists(CloudPro.KAccount.SecuredRequest request) { throw new NotSupportedException(); }
        public CloudPro.KAccount.Response AddSongToPlaylist(AddSongToPlaylistRequest request) { throw new NotSupportedException(); }
        public SearchResponse SearchLibrary(SearchRequest request) { throw new NotSupportedException(); }
        public SearchResponse GetTopPlayed() { throw new NotSupportedException(); }
        public SearchResponse GetNewTracks() { throw new NotSupportedException(); }
        public BundleTrackResponse GetBundleTracks(BundleTrackRequest request) { throw new NotSupportedException(); }
        public BundleFileResponse GetBundleFile(BundleFileRequest request) { throw new NotSupportedException(); }
        public SearchResponse GetPlaylistTracks(PlaylistTrackRequest request) { throw new NotSupportedException(); }
    }
}
