// Stand-in for the web hosts Cytevel calls over HTTP, answering on one HttpListener by path:
//   /api/check_password.php ... remove_code.php   the cloud account API (User_API): users from data/users.txt,
//   /api/ping.php, set_ping, last_ping, fetch_pings    registered machines and pings kept while it runs
//   /aria_payment_service/, /linkpoint/alpaypal.php   the payment services: every payment is declined
//   /files/CBK_Cat.zip, /files/<InternalID>.mp3|.cdg   the catalogue zip and the track files
//   /track_exists.php, add_track.php, increment_playcount.php   the play-count service (CloudProServer), counts kept while it runs
//   anything else                                      the file under data/web (the online check PCDJ/Ping.php,
//                                                      the price lists under downloads/cytevel, the home page)
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;

namespace CloudServices
{
    public class WebServer
    {
        private readonly HttpListener Listener = new HttpListener();
        private readonly Dictionary<string, Dictionary<string, string>> Machines = new Dictionary<string, Dictionary<string, string>>(StringComparer.OrdinalIgnoreCase);
        private readonly Dictionary<string, int> PlayCounts = new Dictionary<string, int>(StringComparer.OrdinalIgnoreCase);
        private readonly Dictionary<string, Dictionary<string, DateTime>> Pings = new Dictionary<string, Dictionary<string, DateTime>>(StringComparer.OrdinalIgnoreCase);

        public WebServer(string Prefix)
        {
            Listener.Prefixes.Add(Prefix);
            Listener.Start();
        }

        public void Run()
        {
            while (true)
            {
                HttpListenerContext Context = Listener.GetContext();
                ThreadPool.QueueUserWorkItem(_ => Answer(Context));
            }
        }

        private void Answer(HttpListenerContext Context)
        {
            try
            {
                string PathName = Context.Request.Url.AbsolutePath;
                NameValueCollection Query = Context.Request.QueryString;
                if (PathName.StartsWith("/api/"))
                    lock (Machines) Api(Context, PathName.Substring(5), Query["username"], Query["code"]);
                else if (PathName == "/aria_payment_service/" || PathName == "/linkpoint/alpaypal.php")
                    Send(Context, 200, "Declined");
                else if (PathName == "/track_exists.php" || PathName == "/add_track.php" || PathName == "/increment_playcount.php")
                    lock (PlayCounts) PlayCount(Context, PathName, Query["internalid"] ?? "", Query["playcount"]);
                else if (PathName == "/files/CBK_Cat.zip")
                    Send(Context, 200, Program.CatalogueZip, "application/zip");
                else if (PathName.StartsWith("/files/"))
                    SendFile(Context, Path.Combine(Program.DataPath, "tracks", Path.GetFileName(Uri.UnescapeDataString(PathName))));
                else
                    SendFile(Context, Path.Combine(Program.DataPath, "web", PathName == "/" ? "index.html" : Uri.UnescapeDataString(PathName).TrimStart('/')));
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message);
                try { Context.Response.Abort(); } catch { }
            }
        }

        private void Api(HttpListenerContext Context, string Call, string UserName, string Code)
        {
            string[] User;
            Program.Users.TryGetValue(UserName ?? "", out User);
            if (Call == "check_password.php")
            {
                Send(Context, 200, User != null && User[1] == Context.Request.QueryString["password"] ? "1" : "0");
                return;
            }
            if (User == null)
            {
                Send(Context, 404, "Unknown user");
                return;
            }
            if (!Machines.ContainsKey(User[0])) Machines[User[0]] = new Dictionary<string, string>();
            if (!Pings.ContainsKey(User[0])) Pings[User[0]] = new Dictionary<string, DateTime>();
            Dictionary<string, string> UserMachines = Machines[User[0]];
            Dictionary<string, DateTime> UserPings = Pings[User[0]];
            // A subscription starts when a test writes the user's file in the --paid folder and runs a month.
            DateTime Start = Program.IsSubscribed(User[0]) ? File.GetLastWriteTime(Path.Combine(Program.PaidPath, User[0])).Date : DateTime.MinValue;
            bool Subscribed = Start != DateTime.MinValue;
            switch (Call)
            {
                case "howmany_machines.php": Send(Context, 200, UserMachines.Count.ToString()); break;
                case "fetch_machines.php": Send(Context, 200, string.Join("\n", UserMachines.Select(m => m.Key + "\t" + m.Value))); break;
                case "sub_ends.php": Send(Context, 200, Subscribed ? Start.AddMonths(1).ToString("yyyy-MM-dd") : ""); break;
                case "fetch_type.php": Send(Context, 200, Subscribed ? "Karaoke Cloud Pro" : ""); break;
                case "fetch_email.php": Send(Context, 200, User[2]); break;
                case "days_since.php": Send(Context, 200, Subscribed ? ((int)(DateTime.Today - Start).TotalDays).ToString() : ""); break;
                case "fetch_subs.php": Send(Context, 200, Subscribed ? Start.ToString("yyyy-MM-dd") + "\t" + Start.AddMonths(1).ToString("yyyy-MM-dd") + "\tKaraoke Cloud Pro" : ""); break;
                case "insert_code.php":
                    if (string.IsNullOrEmpty(Code)) { Send(Context, 400, "No code"); break; }
                    UserMachines[Code] = Context.Request.QueryString["name"] ?? "";
                    Send(Context, 200, "");
                    break;
                case "remove_code.php":
                    Send(Context, Code != null && UserMachines.Remove(Code) ? 200 : 404, "");
                    break;
                case "ping.php":
                    if (string.IsNullOrEmpty(Code)) { Send(Context, 400, "No code"); break; }
                    UserPings[Code] = DateTime.Now;
                    Send(Context, 200, "");
                    break;
                case "set_ping.php":
                    if (Code != null) UserPings.Remove(Code);
                    Send(Context, 200, "");
                    break;
                case "last_ping.php":
                    Send(Context, 200, Code != null && UserPings.ContainsKey(Code) ? UserPings[Code].ToString("yyyy-MM-dd HH:mm:ss") : "");
                    break;
                case "fetch_pings.php": Send(Context, 200, string.Join("\n", UserPings.Select(p => p.Key + "\t" + p.Value.ToString("yyyy-MM-dd HH:mm:ss")))); break;
                default: Send(Context, 404, "Not found"); break;
            }
        }

        private void PlayCount(HttpListenerContext Context, string Call, string InternalID, string Plays)
        {
            int Count;
            if (Call == "/track_exists.php") { Send(Context, 200, PlayCounts.ContainsKey(InternalID) ? "1" : "0"); return; }
            if (InternalID == "" || !int.TryParse(Plays, out Count)) { Send(Context, 400, "Bad request"); return; }
            int Held;
            PlayCounts.TryGetValue(InternalID, out Held);
            PlayCounts[InternalID] = (Call == "/add_track.php" ? 0 : Held) + Count;
            Send(Context, 200, PlayCounts[InternalID].ToString());
        }

        private static void SendFile(HttpListenerContext Context, string FileName)
        {
            if (File.Exists(FileName))
                Send(Context, 200, File.ReadAllBytes(FileName), FileName.EndsWith(".html") ? "text/html" : "application/octet-stream");
            else
                Send(Context, 404, "Not found");
        }

        private static void Send(HttpListenerContext Context, int Status, string Text)
        {
            Send(Context, Status, Encoding.UTF8.GetBytes(Text), "text/plain; charset=utf-8");
        }

        private static void Send(HttpListenerContext Context, int Status, byte[] Body, string ContentType)
        {
            HttpListenerResponse Response = Context.Response;
            Response.StatusCode = Status;
            Response.ContentType = ContentType;
            Response.ContentLength64 = Body.Length;
            if (Context.Request.HttpMethod != "HEAD") Response.OutputStream.Write(Body, 0, Body.Length);
            Response.Close();
        }
    }
}
