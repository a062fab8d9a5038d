namespace CloudPro
{
    using System;
    using CloudPro.KAccount;
    using CloudPro.KLibrary;

    public class Library
    {
        /// <summary>
        /// Makes a service call on a pool thread and waits for it: under Mono the call posts its
        /// reply to the caller's SynchronizationContext, which a window's thread waiting here never runs.
        /// </summary>
        private static T OffContext<T>(Func<T> call) => System.Threading.Tasks.Task.Run(call).GetAwaiter().GetResult();

        /// <summary>
        /// Returns the catalogue address, or error text starting with "Error:- ".
        /// </summary>
        public string Get_LibraryURL(string _DeveloperKey)
        {
            CatalogURLResponse catResponse;
            {
                KLibrary.Request newCat = new KLibrary.Request();

                newCat.DeveloperKey = _DeveloperKey;

                LibraryClient libClient = new LibraryClient();

                // The finally disposes the client even when the call throws, and the exception
                // still reaches the caller. Success is checked only after the client is closed.
                try
                {
                    catResponse = OffContext(() => libClient.GetCatalogURL(newCat));
                }

                finally
                {
                    if (libClient != null)
                    {
                        ((IDisposable)libClient).Dispose();
                    }
                }
            }

            if (!catResponse.Success)
            {
                return "Error:- Failed to request catalog file.";
            }

            else
            {
                return catResponse.URL;
            }
        }

        /// <summary>
        /// On success the returned session is what GetFileInfo expects as SessionID.
        /// </summary>
        public string Login(string Username, string Password, string DeveloperKey, int ApplicationID)
        {
            LoginResponse sessionResponse;
            {
                LoginRequest sessionRequest = new LoginRequest();

                sessionRequest.UserName = Username;
                sessionRequest.Password = Password;
                sessionRequest.DeveloperKey = DeveloperKey;
                sessionRequest.Application = ApplicationID;

                AccountClient accountClient = new AccountClient();

                try
                {
                    sessionResponse = OffContext(() => accountClient.LoginUser(sessionRequest));
                }

                finally
                {
                    if (accountClient != null)
                    {
                        ((IDisposable)accountClient).Dispose();
                    }
                }
            }

            if (!sessionResponse.Success)
            {
                return "Error:- Failed to login.";
            }

            else
            {
                return sessionResponse.UserSession;
            }
        }

        /// <summary>
        /// Returns one detail of a song's download, chosen by Details, or text starting with
        /// "Error:- ". Callers can only tell the two apart by that prefix.
        /// </summary>
        public string GetFileInfo(string SessionID, string DeveloperKey, int SongID, int _FileType, int Details)
        {
            // This switch converts the file type integer that is given as
            // an argument in this function into a type understood by the API.
            FileType FileType = default(FileType);

            // Values 0 to 5 match the public constants MP3 to MP4_720 below. Any other value
            // returns error text before a client is created or the service is called.
            switch (_FileType)
            {
                case 0:
                    FileType = FileType.MP3;
                    break;
                case 1:
                    FileType = FileType.CDG;
                    break;
                case 2:
                    FileType = FileType.MP3_G_Zip;
                    break;
                case 3:
                    FileType = FileType.MP4_240;
                    break;
                case 4:
                    FileType = FileType.MP4_480;
                    break;
                case 5:
                    FileType = FileType.MP4_720;
                    break;
                default:
                    return "Error:- Invalid download file extension.";
            }

            TrackFileResponse FileInfo;
            {
                //Starts the creation of the file info request.

                TrackFileRequest FileRequest = new TrackFileRequest();

                FileRequest.Song = SongID;
                FileRequest.DeveloperKey = DeveloperKey;
                FileRequest.Session = SessionID;

                //These following settings should be left as they are as they define
                //what kind of file we want and how we want to recieve it.

                FileRequest.Protocol = FileProtocol.HTTP;
                FileRequest.Use = FileUse.Download;
                // PaymentMethod is nullable, so this sends an explicit 0 rather than leaving it
                // unset.
                FileRequest.PaymentMethod = 0;   
                FileRequest.FileType = FileType;

                LibraryClient LibraryClient = new LibraryClient();

                try
                {
                    FileInfo = OffContext(() => LibraryClient.GetTrackFile(FileRequest));
                }

                finally
                {
                    if (LibraryClient != null)
                    {
                        ((IDisposable)LibraryClient).Dispose();
                    }
                }
            }

            //This checks the api responds okay to the request.
            if (!FileInfo.Success)
            {
                // Returns the error.
                string Message = FileInfo.Message;
                // The same prefix as the other errors is kept so that callers can detect a
                // failure.
                return "Error:- " + Message;
            }

            else
            {
                // Adds all the details about the requested song to the variable track.
                Song track = FileInfo.DownloadDetails.Files[0];

                // Cases 6 to 10 match the GetURL to GetInternalID constants, and any other value
                // returns error text. The first entry of Files is read before this switch, so an
                // empty Files array throws even for case 6, which uses Data instead.
                switch (Details)
                {
                    case 6: //Returns the download url.
                        return FileInfo.Data.URL;

                    case 9: //Returns the avaliablitity of the requested file/song.
                        return track.Available.ToString();

                    case 7: //Returns the title of the song.
                        return track.Title;

                    case 8: //Returns the ID of the song.
                        return track.ID.ToString();

                    case 10: //Returns the internal ID of the song.
                        return track.InternalID.ToString();
                }
                return "Error:- Invalid function request.";
            }
        }

        /// <summary>
        /// Keep these in step with the _FileType switch.
        /// </summary>
        public const int MP3 = 0;
        public const int CDG = 1;
        public const int MP3_G_Zip = 2;
        public const int MP4_240 = 3;
        public const int MP4_480 = 4;
        public const int MP4_720 = 5;

        /// <summary>
        /// Keep these in step with the Details switch.
        /// </summary>
        public const int GetURL = 6;
        public const int GetTitle = 7;
        public const int GetID = 8;
        public const int GetIsAvaliable = 9;
        public const int GetInternalID = 10;
    }
}
