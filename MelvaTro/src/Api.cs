/*
 * Wraps a song shop's HTTP endpoints for downloading a song catalogue, listing countries,
 * registering and logging in users, and placing track orders. Login_User stores the session id
 * from the server's JSON in a static field. Order_Track then sends that id, together with the
 * static merchant value set through Merchant, so a login must succeed before an order can carry a
 * session. The request methods share one pattern: they pick a TLS protocol set, make a GET with a
 * query-string URL and read the whole body. They then return a string or Responce rather than
 * throwing, marking local failures with "Fail: " or "ERROR: ".
 */
using System;
using System.Net;
using System.IO;
using System.IO.Compression;

namespace MelvaTro
{
    /// <summary>
    /// Both backing fields are static, so every API instance shares one merchant and one session;
    /// setting Merchant on any instance affects requests made through all of them.
    /// </summary>
    public class API
    {
        /// <summary>
        /// Starts empty, so requests sent before Merchant is set carry an empty merchant parameter.
        /// </summary>
        private static string _merchant = "";
        /// <summary>
        /// Written only by Login_User when the reply contains session_id, and read by every
        /// Responce builder and by Order_Track.
        /// </summary>
        private static string _session_id = "";
        /// <summary>
        /// The MELVATRO_BASE_URL environment variable is read once, at type initialisation, and
        /// overrides the built-in default; it must end with a slash because paths are appended
        /// directly.
        /// </summary>
        public static string Base_URL = Environment.GetEnvironmentVariable("MELVATRO_BASE_URL") ?? "https://www.melvatro.example/songshop/";

        /// <summary>
        /// Write-only property; no getter exists, so callers cannot read the merchant back.
        /// </summary>
        public string Merchant
        {
            set { _merchant = value; }
        }

        /// <summary>
        /// Read-only view of the session stored by the last login that returned one.
        /// </summary>
        public string Session_ID
        {
            get { return _session_id; }
        }

        /// <summary>
        /// Null becomes an empty value instead of an exception; other text is percent-encoded so
        /// that characters like '&amp;' or '=' cannot split or add query parameters.
        /// </summary>
        private static string EncodeParam(string value)
        {
            return value == null ? "" : Uri.EscapeDataString(value);
        }

        /// <summary>
        /// Returns "OK" on success and a "Fail: " string otherwise; all exceptions are caught and
        /// never reach the caller.
        /// </summary>
        public string Get_Library(string SavePath)

{
    // The zip is staged inside the target folder itself and joined with a backslash, so it is
    // deleted again once extraction finishes.
    string zipPath = SavePath + "\\karaokenet_songs.zip";
    
    try
    {
        // The target folder must already exist; it is never created here.
        if (Directory.Exists(SavePath))
        {
            // A trailing separator is forced so the prefix test below matches only paths inside
            // the folder; for example, with SavePath "C:\lib" a file under "C:\lib2" fails the
            // check against "C:\lib\".
            string fullSavePath = Path.GetFullPath(SavePath).TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;

            // Clean up previous zip if exists
            if (File.Exists(zipPath))
            {
                File.Delete(zipPath);
            }

            // Download the ZIP file
            WebClient client = new WebClient();
            string url = Base_URL + "xml/karaokenet_songs.zip";
            
            client.DownloadFile(url, zipPath);

            // Extract only XML files
            using (var archive = System.IO.Compression.ZipFile.OpenRead(zipPath))
            {
                foreach (var entry in archive.Entries)
                {
                    // Only extract files with .xml extension
                    if (entry.FullName.EndsWith(".xml", StringComparison.OrdinalIgnoreCase))
                    {
                        // Resolving to a full path collapses ".." segments, so an entry named
                        // "../x.xml" under "C:\lib" becomes "C:\x.xml" and is skipped by the check
                        // that follows.
                        string imported = Path.GetFullPath(Path.Combine(SavePath, entry.FullName));
                        
                        // Security check - ensure extracted file stays in target directory
                        if (imported.StartsWith(fullSavePath, StringComparison.Ordinal))
                        {
                            // Existing files of the same name are replaced, so repeated calls
                            // refresh the catalogue in place.
                            entry.ExtractToFile(imported, overwrite: true);
                        }
                    }
                }
            }

            // Clean up the zip file after extraction
            if (File.Exists(zipPath))
            {
                File.Delete(zipPath);
            }

            return "OK";
        }
        else
        {
            return "Fail: Invalid Path";
        }
    }
    catch (Exception ex)
    {
        // Download, archive and file errors all arrive here with only the exception message kept.
        return "Fail: " + ex.Message;
    }
}
       
        /// <summary>
        /// Returns the raw response body behind an "OK: " prefix without parsing it, so callers
        /// must strip the prefix before reading the data.
        /// </summary>
        public string Get_Countries()
        {
            string url = Base_URL + "cat/api_account_setup.php?action=get_states_and_countries";
            
            try
            {
                // ForceTLS (required for HTTPS requests to secure servers)
                try { ServicePointManager.SecurityProtocol = (SecurityProtocolType)16320; } catch (System.NotSupportedException) 
                {
                    // Each narrower protocol set is tried only when the previous assignment threw
                    // NotSupportedException; the setting is process-wide and affects every later
                    // HTTPS request in the application.
                    try { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12; } catch (System.NotSupportedException) 
                    {
                        try { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11; } catch (System.NotSupportedException) 
                        { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls; }
                    }
                }

                // Creates a web request and sets the url
                WebRequest req = WebRequest.Create(url);
                
                //Sets a reasonable timeout value (7.5 sec)
                req.Timeout = 7500;
                
                // Sends the request and wait for a response
                req.Credentials = CredentialCache.DefaultCredentials;
                // GetResponse throws a WebException for timeouts and for error status codes, which
                // the outer catch turns into a "Fail: " string.
                HttpWebResponse res = (HttpWebResponse) req.GetResponse();

                // Get the response
                Stream dataStream = res.GetResponseStream();

                // Open the stream using a StreamReader for easy access.
                StreamReader content = new StreamReader(dataStream);
                
                // Read the content.
                string Responce = content.ReadToEnd();
                                
                content.Close();
                dataStream.Close();
                res.Close();
                
                return "OK: " + Responce;
            }
            catch (Exception e)
            {
                return "Fail: " + e.Message;
            }

        }
        

        /// <summary>
        /// Never throws: server replies and local failures both come back as a Responce, with local
        /// failures recognisable by the "ERROR: " prefix on Result.
        /// </summary>
        public Responce Register_User(string UserName, string FirstName, string LastName, string Email, string MD5, string Country, string State)
        {
            string Responce;
            MelvaTro.Responce result = new MelvaTro.Responce();
                
            // Merchant must be set beforehand; every value is encoded, so a null argument is sent
            // as an empty parameter.
            string url = Base_URL + "cat/api_account_setup.php/?action=create_user";
            url = url + "&merchant=" + EncodeParam(_merchant);
            url = url + "&username=" + EncodeParam(UserName);
            url = url + "&cs_customer_billto_first_name=" + EncodeParam(FirstName);
            url = url + "&cs_customer_billto_last_name=" + EncodeParam(LastName);
            url = url + "&cs_customer_billto_email=" + EncodeParam(Email);
            url = url + "&md5=" + EncodeParam(MD5);
            url = url + "&state=" + EncodeParam(State);
            url = url + "&country=" + EncodeParam(Country);
            
            try
            {
                // ForceTLS (required for HTTPS requests to secure servers)
                try { ServicePointManager.SecurityProtocol = (SecurityProtocolType)16320; } catch (System.NotSupportedException) 
                {
                    try { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12; } catch (System.NotSupportedException) 
                    {
                        try { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11; } catch (System.NotSupportedException) 
                        { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls; }
                    }
                }

                // Creates a web request and sets the url
                WebRequest req = WebRequest.Create(url);
                
                //Sets a reasonable timeout value (7.5 sec)
                req.Timeout = 7500;
                
                // Sends the request and wait for a response
                req.Credentials = CredentialCache.DefaultCredentials;
                HttpWebResponse res = (HttpWebResponse) req.GetResponse();

                // Get the response
                Stream dataStream = res.GetResponseStream();

                // Open the stream using a StreamReader for easy access.
                StreamReader content = new StreamReader(dataStream);
                
                // Read the content.
                Responce = content.ReadToEnd();
                
                content.Close();
                dataStream.Close();
                res.Close();
                
                // PARSE RESPONCE OBJECT
                System.Web.Script.Serialization.JavaScriptSerializer serializer = new System.Web.Script.Serialization.JavaScriptSerializer();
                // A JSON object comes back as a string-keyed dictionary, which is why ContainsKey
                // and indexing work through the dynamic value.
                dynamic jsonObject = serializer.DeserializeObject(Responce);                
                
                // A reply without "result", or a body that is not a JSON object, throws here and
                // ends in the catch as an ERROR result.
                result.Result = jsonObject["result"];
                result.Details = "";
                
                // "details" takes precedence over "error"; when neither key exists, Details stays
                // empty.
                if (jsonObject.ContainsKey("details"))
                {
                    result.Details = jsonObject["details"];
                }
                else
                {
                    if (jsonObject.ContainsKey("error"))
                    {
                        result.Details = jsonObject["error"];
                    }
                }
                
                result.Download_url.Clear();
                // Registration never changes the stored session, so this echoes whatever the last
                // login left.
                result.Session_ID = _session_id;
                                
                return result;

            }
            catch (Exception e)
            {
                // Details is blanked and no links are returned, so the exception message in Result
                // is the only error information.
                result.Result = "ERROR: " + e.Message;
                result.Details = "";
                result.Download_url.Clear();
                result.Session_ID = _session_id;

                return result;
            }

        }
        

        /// <summary>
        /// Besides building a Responce, a successful reply that includes session_id updates the
        /// shared session used by Order_Track.
        /// </summary>
        public Responce Login_User(string UserName, string MD5)
        {
            string Responce;
            MelvaTro.Responce result = new MelvaTro.Responce();
            
            result.Download_url.Clear();
            
            // The username and MD5 value are sent as query parameters; the MD5 text is sent
            // exactly as given, with no hashing here.
            string url = Base_URL + "cat/api_account_setup.php?action=validate_login";
            url = url + "&merchant=" + EncodeParam(_merchant);
            url = url + "&username=" + EncodeParam(UserName);
            url = url + "&md5=" + EncodeParam(MD5);
            
            try
            {
                // ForceTLS (required for HTTPS requests to secure servers)
                try { ServicePointManager.SecurityProtocol = (SecurityProtocolType)16320; } catch (System.NotSupportedException) 
                {
                    try { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12; } catch (System.NotSupportedException) 
                    {
                        try { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11; } catch (System.NotSupportedException) 
                        { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls; }
                    }
                }

                // Creates a web request and sets the url
                WebRequest req = WebRequest.Create(url);
                
                //Sets a reasonable timeout value (7.5 sec)
                req.Timeout = 7500;
                
                // Sends the request and wait for a response
                req.Credentials = CredentialCache.DefaultCredentials;
                HttpWebResponse res = (HttpWebResponse) req.GetResponse();

                // Get the response
                Stream dataStream = res.GetResponseStream();

                // Open the stream using a StreamReader for easy access.
                StreamReader content = new StreamReader(dataStream);
                
                // Read the content.
                Responce = content.ReadToEnd();
                
                content.Close();
                dataStream.Close();
                res.Close();
                
                // PARSE RESPONCE OBJECT
                System.Web.Script.Serialization.JavaScriptSerializer serializer = new System.Web.Script.Serialization.JavaScriptSerializer();
                dynamic jsonObject = serializer.DeserializeObject(Responce);                
                
                result.Result = jsonObject["result"];
                result.Details = "";
                
                if (jsonObject.ContainsKey("details"))
                {
                    result.Details = jsonObject["details"];
                }
                else
                {
                    if (jsonObject.ContainsKey("error"))
                    {
                        result.Details = jsonObject["error"];
                    }
                }
                
                // When the reply has no session_id, for example on a rejected login, the
                // previously stored session is kept rather than cleared.
                if (jsonObject.ContainsKey("session_id"))
                {
                    _session_id = jsonObject["session_id"];
                }
                
                result.Download_url.Clear();
                result.Session_ID = _session_id;
                                
                return result;

            }
            catch (Exception e)
            {
                result.Result = "ERROR: " + e.Message;
                result.Details = "";
                result.Download_url.Clear();
                result.Session_ID = _session_id;

                return result;
            }
                        
        }
        

        /// <summary>
        /// Sends card details together with the stored session and merchant; it uses a longer
        /// 10-second timeout than the account calls.
        /// </summary>
        public Responce Order_Track(string Media_Format, string Tracks, string CC_Number, string CC_CVV, string CC_Exp_MM, string CC_Exp_YYYY)
        {
            string Responce;
            MelvaTro.Responce result = new MelvaTro.Responce();
            
            string url = Base_URL + "cat/api_make_order.php?";
            url = url + "media_format=" + EncodeParam(Media_Format);
            url = url + "&tracks=" + EncodeParam(Tracks);
            url = url + "&cc_number=" + EncodeParam(CC_Number);
            url = url + "&cc_cvv=" + EncodeParam(CC_CVV);
            url = url + "&cc_exp_mm=" + EncodeParam(CC_Exp_MM);
            url = url + "&cc_exp_yyyy=" + EncodeParam(CC_Exp_YYYY);
            // An empty session is sent if no login has stored one, so order requests depend on
            // Login_User having run first.
            url = url + "&session_id=" + EncodeParam(_session_id);
            url = url + "&merchant=" + EncodeParam(_merchant);

            try
            {
                // ForceTLS (required for HTTPS requests to secure servers)
                try { ServicePointManager.SecurityProtocol = (SecurityProtocolType)16320; } catch (System.NotSupportedException) 
                {
                    try { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12; } catch (System.NotSupportedException) 
                    {
                        try { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11; } catch (System.NotSupportedException) 
                        { ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls; }
                    }
                }

                // Creates a web request and sets the url
                WebRequest req = WebRequest.Create(url);
                
                //Sets a reasonable timeout value (10 sec)
                req.Timeout = 10000;
                
                // Sends the request and wait for a response
                req.Credentials = CredentialCache.DefaultCredentials;
                HttpWebResponse res = (HttpWebResponse) req.GetResponse();

                // Get the response
                Stream dataStream = res.GetResponseStream();

                // Open the stream using a StreamReader for easy access.
                StreamReader content = new StreamReader(dataStream);
                
                // Read the content.
                Responce = content.ReadToEnd();
                
                content.Close();
                dataStream.Close();
                res.Close();
                
                // PARSE RESPONCE OBJECT
                System.Web.Script.Serialization.JavaScriptSerializer serializer = new System.Web.Script.Serialization.JavaScriptSerializer();
                dynamic jsonObject = serializer.DeserializeObject(Responce);
                
                result.Result = jsonObject["result"];
                result.Details = "";
                
                if (jsonObject.ContainsKey("details"))
                {
                    result.Details = jsonObject["details"];
                }
                else
                {
                    if (jsonObject.ContainsKey("error"))
                    {
                        result.Details = jsonObject["error"];
                    }
                }
                
                // Links replace the list only when the key is present; otherwise the list keeps
                // whatever the new Responce started with.
                if (jsonObject.ContainsKey("download_links"))
                {
                    result.Download_url.Clear();

                    // A JSON array arrives from the serializer as an object array, and each
                    // element is added in server order.
                    foreach (var singleDownload in jsonObject["download_links"])
                    {
                        result.Download_url.Add(singleDownload);
                    }
                }
                
                // Reports the session the order was sent with, since ordering never changes it.
                result.Session_ID = _session_id;
                
                return result;
            }
            catch (Exception e)
            {
                // Any parse or network error discards partial data, including links already added,
                // because the list is cleared below.
                result.Result = "ERROR: " + e.Message;
                result.Details = "";
                result.Download_url.Clear();
                result.Session_ID = _session_id;

                return result;
            }

        }

    }

}
