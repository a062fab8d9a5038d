// Stand-in for the outside services Cytevel talks to (the cloud catalogue, its account API and ping host,
// the vendor's online check and price lists, and the payment services), all on 127.0.0.1, answering from
// the files in data/. Starts the catalogue service (CatalogueService.cs, WCF) and the web answers
// (WebServer.cs, HTTP) in one process.
//
// Usage: mono CloudServices.exe [--http PORT] [--wcf PORT] [--paid DIR]
//   --http  port of the web answers and files (default 18760); Cytevel: CYTEVEL_HOST_URL=http://127.0.0.1:PORT
//   --wcf   port of Account.svc and Library.svc (default 18761, as in Cytevel/src/App.config)
//   --paid  a folder in which a file named after a user makes that user subscribed; only a test writes it,
//           nothing the program calls can. Without it nobody is subscribed.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.ServiceModel;
using System.Text;
using CloudPro.KAccount;
using CloudPro.KLibrary;

namespace CloudServices
{
    public class Track
    {
        public int ID;
        public string InternalID, ArtistName, Title, GenreName, ManufacturerCode, KeyName;

        public string FilePath(string Extension)
        {
            return Path.Combine(Program.DataPath, "tracks", InternalID + "." + Extension);
        }

        public bool Available
        {
            get { return File.Exists(FilePath("mp3")) && File.Exists(FilePath("cdg")); }
        }
    }

    public static class Program
    {
        public static readonly string DataPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data");
        public static string HttpBase;
        public static string PaidPath;
        public static Dictionary<string, string[]> Users = new Dictionary<string, string[]>(StringComparer.OrdinalIgnoreCase);
        public static List<Track> Tracks = new List<Track>();
        public static byte[] CatalogueZip;

        public static int Main(string[] args)
        {
            int HttpPort = 18760, WcfPort = 18761;
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                if (args[i] == "--http") HttpPort = int.Parse(args[i + 1]);
                else if (args[i] == "--wcf") WcfPort = int.Parse(args[i + 1]);
                else if (args[i] == "--paid") PaidPath = args[i + 1];
            }
            HttpBase = "http://127.0.0.1:" + HttpPort + "/";

            // users.txt: user, password, e-mail (tab separated); tracks.txt: ID, InternalID, ArtistName, Title,
            // GenreName, ManufacturerCode, KeyName; a track's files are tracks/<InternalID>.mp3 and .cdg.
            foreach (string[] f in ReadTable("users.txt")) Users[f[0]] = f;
            foreach (string[] f in ReadTable("tracks.txt"))
                Tracks.Add(new Track { ID = int.Parse(f[0]), InternalID = f[1], ArtistName = f[2], Title = f[3], GenreName = f[4], ManufacturerCode = f[5], KeyName = f[6] });
            CatalogueZip = BuildCatalogue();

            ServiceHost Host = new ServiceHost(new CatalogueService(), new Uri("http://127.0.0.1:" + WcfPort + "/"));
            Host.AddServiceEndpoint(typeof(IAccount), new BasicHttpBinding(), "Account.svc");
            Host.AddServiceEndpoint(typeof(ILibrary), new BasicHttpBinding(), "Library.svc");
            Host.Open();
            WebServer Web = new WebServer(HttpBase);

            Console.WriteLine("Cloud services on 127.0.0.1: catalogue http://127.0.0.1:" + WcfPort + "/Account.svc, /Library.svc; web " + HttpBase);
            Console.WriteLine("Point Cytevel at them: CYTEVEL_HOST_URL=" + HttpBase.TrimEnd('/'));
            Web.Run();
            return 0;
        }

        public static bool IsSubscribed(string User)
        {
            return PaidPath != null && User != null && File.Exists(Path.Combine(PaidPath, User));
        }

        private static IEnumerable<string[]> ReadTable(string Name)
        {
            return File.ReadAllLines(Path.Combine(DataPath, Name)).Where(l => l.Trim() != "" && !l.StartsWith("#")).Select(l => l.Split('\t'));
        }

        // The catalogue as ReadCatalogue parses it: a JSON array of the tracks, in a zip as the file "catalog".
        private static byte[] BuildCatalogue()
        {
            string Catalog = "[" + string.Join(",", Tracks.Select(t =>
                "{\"ID\":" + t.ID + ",\"InternalID\":" + Json(t.InternalID) + ",\"ArtistName\":" + Json(t.ArtistName) + ",\"Title\":" + Json(t.Title) +
                ",\"GenreName\":" + Json(t.GenreName) + ",\"Available\":" + (t.Available ? "true" : "false") + ",\"CanDownload\":true" +
                ",\"ManufacturerCode\":" + Json(t.ManufacturerCode) + ",\"KeyName\":" + Json(t.KeyName) + "}")) + "]";
            MemoryStream Zip = new MemoryStream();
            using (ZipArchive Archive = new ZipArchive(Zip, ZipArchiveMode.Create, true))
            using (Stream Entry = Archive.CreateEntry("catalog").Open())
            {
                byte[] Bytes = Encoding.ASCII.GetBytes(Catalog);
                Entry.Write(Bytes, 0, Bytes.Length);
            }
            return Zip.ToArray();
        }

        private static string Json(string Value)
        {
            return "\"" + Value.Replace("\\", "\\\\").Replace("\"", "\\\"").Replace("/", "\\/").Replace("'", "\\u0027") + "\"";
        }
    }
}
