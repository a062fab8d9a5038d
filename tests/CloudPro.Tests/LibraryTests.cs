/*
 * Hosts one in-process WCF service that implements both IAccount and ILibrary, then calls Library
 * methods against it and checks the exact strings they return. TestService accepts only fixed
 * values (user ann with pw, key DEV, application 8, song 42, session S-1, an HTTP download) and
 * answers failure for anything else. It also counts GetTrackFile calls, so a test can show that a
 * request never reached the service. ServiceFixture opens the host once for the test class and
 * closes it on disposal. Every test shares that one TestService instance, so its counter keeps
 * growing across tests.
 */
using System;
using System.ServiceModel;
using CloudPro.KAccount;
using CloudPro.KLibrary;
using Xunit;

namespace CloudPro.Tests
{
    // The test's own service: answers Library's calls from the data below, on the
    // addresses the App.config gives the clients.
    [ServiceBehavior(InstanceContextMode = InstanceContextMode.Single)]
    public class TestService : IAccount, ILibrary
    {
        /// <summary>
        /// Incremented on every GetTrackFile call, refused ones included, and never reset, so tests
        /// compare it before and after a call rather than against a fixed number.
        /// </summary>
        public int TrackFileCalls;

        public LoginResponse LoginUser(LoginRequest request)
        {
            // All four values must match; on any mismatch Success is false and no session is
            // given, which the "bad" password case of the Login theory depends on.
            bool ok = request.UserName == "ann" && request.Password == "pw" && request.DeveloperKey == "DEV" && request.Application == 8;
            return new LoginResponse { Success = ok, UserSession = ok ? "S-1" : null };
        }

        public CatalogURLResponse GetCatalogURL(KLibrary.Request request)
        {
            bool ok = request.DeveloperKey == "DEV";
            // Only the key "DEV" gets the URL; "other" in the Get_LibraryURL theory gets Success
            // false.
            return new CatalogURLResponse { Success = ok, URL = ok ? "http://127.0.0.1/cat.zip" : null };
        }

        public TrackFileResponse GetTrackFile(TrackFileRequest request)
        {
            TrackFileCalls++;
            // Song 7 in GetFileInfo_ServiceRefusalReturnsItsMessage fails here, and this Message
            // is what that test expects back after the "Error:- " prefix.
            if (request.Song != 42 || request.Session != "S-1" || request.Protocol != FileProtocol.HTTP || request.Use != FileUse.Download)
                return new TrackFileResponse { Success = false, Message = "The file you requested is not currently available!" };
            return new TrackFileResponse
            {
                Success = true,
                Data = new FileData { URL = "http://127.0.0.1/42." + request.FileType },
                DownloadDetails = new DownloadDetails { Files = new Song[] { new Song { ID = 42, Title = "Song", Available = true, InternalID = "CB-0042" } } }
            };
        }

        /// <summary>
        /// These exist only to satisfy the two contracts; a test that reached one would fail with
        /// NotImplementedException.
        /// </summary>
        public KAccount.Response ModifyUserAccount(ModifyAccountRequest request) { throw new NotImplementedException(); }
        public KAccount.Response CancelUserSubscription(KAccount.SecuredRequest request) { throw new NotImplementedException(); }
        public RedeemPromotionCodeResponse RedeemPromotionCode(RedeemPromotionCodeRequest request) { throw new NotImplementedException(); }
        public PlaylistResponse GetUserPlaylists(KAccount.SecuredRequest request) { throw new NotImplementedException(); }
        public KAccount.Response AddSongToPlaylist(AddSongToPlaylistRequest request) { throw new NotImplementedException(); }
        public SearchResponse SearchLibrary(SearchRequest request) { throw new NotImplementedException(); }
        public SearchResponse GetTopPlayed() { throw new NotImplementedException(); }
        public SearchResponse GetNewTracks() { throw new NotImplementedException(); }
        public BundleTrackResponse GetBundleTracks(BundleTrackRequest request) { throw new NotImplementedException(); }
        public BundleFileResponse GetBundleFile(BundleFileRequest request) { throw new NotImplementedException(); }
        public SearchResponse GetPlaylistTracks(PlaylistTrackRequest request) { throw new NotImplementedException(); }
    }

    public class ServiceFixture : IDisposable
    {
        public readonly TestService Service = new TestService();
        private readonly ServiceHost host;

        public ServiceFixture()
        {
            // Passing an object instance to ServiceHost requires InstanceContextMode.Single on the
            // service type, which TestService declares; otherwise the host refuses to open.
            host = new ServiceHost(Service);
            // Each client is created only to read the endpoint address from its configuration and
            // is then disposed without opening, so the host listens exactly where Library's
            // clients will connect.
            using (var c = new AccountClient()) host.AddServiceEndpoint(typeof(IAccount), new BasicHttpBinding(), c.Endpoint.Address.Uri);
            using (var c = new LibraryClient()) host.AddServiceEndpoint(typeof(ILibrary), new BasicHttpBinding(), c.Endpoint.Address.Uri);
            host.Open();
        }

        /// <summary>
        /// Closing the host releases its listening addresses when the class's tests are done.
        /// </summary>
        public void Dispose() { host.Close(); }
    }

    public class LibraryTests : IClassFixture<ServiceFixture>
    {
        private readonly TestService service;
        /// <summary>
        /// xUnit builds a new LibraryTests per test, so each test gets its own Library while the
        /// service behind it is shared.
        /// </summary>
        private readonly Library library = new Library();

        public LibraryTests(ServiceFixture fixture) { service = fixture.Service; }

        [Theory]
        [InlineData("pw", "S-1")]
        [InlineData("bad", "Error:- Failed to login.")]
        public void Login(string password, string expected)
        {
            // A good password makes Library return the session S-1 itself; a refused login comes
            // back as this fixed error text.
            Assert.Equal(expected, library.Login("ann", password, "DEV", 8));
        }

        [Theory]
        [InlineData("DEV", "http://127.0.0.1/cat.zip")]
        [InlineData("other", "Error:- Failed to request catalog file.")]
        public void Get_LibraryURL(string key, string expected)
        {
            Assert.Equal(expected, library.Get_LibraryURL(key));
        }

        [Theory]
        [InlineData(Library.MP3, "MP3")]
        [InlineData(Library.CDG, "CDG")]
        [InlineData(Library.MP3_G_Zip, "MP3_G_Zip")]
        [InlineData(Library.MP4_240, "MP4_240")]
        [InlineData(Library.MP4_480, "MP4_480")]
        [InlineData(Library.MP4_720, "MP4_720")]
        public void GetFileInfo_ReturnsUrlOfRequestedType(int fileType, string sent)
        {
            Assert.Equal("http://127.0.0.1/42." + sent, library.GetFileInfo("S-1", "DEV", 42, fileType, Library.GetURL));
        }

        [Fact]
        public void GetFileInfo_BadFileTypeCallsNothing()
        {
            // File type 6 is expected to be rejected inside Library; an unchanged counter shows
            // GetTrackFile was never called.
            int calls = service.TrackFileCalls;
            Assert.Equal("Error:- Invalid download file extension.", library.GetFileInfo("S-1", "DEV", 42, 6, Library.GetURL));
            Assert.Equal(calls, service.TrackFileCalls);
        }

        [Theory]
        [InlineData(Library.GetTitle, "Song")]
        [InlineData(Library.GetID, "42")]
        [InlineData(Library.GetIsAvaliable, "True")]
        [InlineData(Library.GetInternalID, "CB-0042")]
        [InlineData(11, "Error:- Invalid function request.")]
        public void GetFileInfo_Details(int details, string expected)
        {
            // With MP3 and song 42 the call succeeds, and each selector picks a field of the one
            // Song returned: Available true is turned into the text "True", and selector 11 is
            // expected to be rejected.
            Assert.Equal(expected, library.GetFileInfo("S-1", "DEV", 42, Library.MP3, details));
        }

        [Fact]
        public void GetFileInfo_ServiceRefusalReturnsItsMessage()
        {
            // The refused request keeps the service's own message, with "Error:- " added in front.
            Assert.Equal("Error:- The file you requested is not currently available!", library.GetFileInfo("S-1", "DEV", 7, Library.MP3, Library.GetURL));
        }
    }
}
