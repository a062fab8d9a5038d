/*
 * Runs the MelvaTro API against a Python shop process, started once for the test class, and checks
 * result strings and Responce fields against the shop's data files. ShopFixture finds shop.py by
 * walking up from the test binaries. It starts the script on a free loopback port with a fresh
 * paid folder, waits until the port accepts connections, and then sets the static API.Base_URL.
 * Tests register users under Guid-based names, so registrations never collide. A user counts as
 * paid only after a test writes a file named after them in PaidDir.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Xunit;

namespace MelvaTro.Tests
{
    // Starts stubs/MelvaTroShop/shop.py on a free 127.0.0.1 port and points the library at it.
    public class ShopFixture : IDisposable
    {
        public readonly string ShopDir;
        /// <summary>
        /// A new temp folder for each fixture, passed to the shop with --paid; Dispose deletes it
        /// with everything the tests wrote into it.
        /// </summary>
        public readonly string PaidDir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "melvatro_paid_" + Guid.NewGuid().ToString("N"))).FullName;
        private readonly Process _shop;

        public ShopFixture()
        {
            string dir = AppDomain.CurrentDomain.BaseDirectory;
            // If the script is never found, the walk reaches the root, GetDirectoryName returns
            // null and Path.Combine throws, so the fixture fails.
            while (!File.Exists(Path.Combine(dir, "stubs", "MelvaTroShop", "shop.py")))
            {
                // BaseDirectory ends with a separator, and GetDirectoryName("/a/b/") returns
                // "/a/b", the same folder; trimming first makes each pass go up one level.
                dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar));
            }
            ShopDir = Path.Combine(dir, "stubs", "MelvaTroShop");

            int port = FreePort();
            // Paths are quoted so folders with spaces reach the script as one argument; python3
            // must be found on the PATH.
            _shop = Process.Start(new ProcessStartInfo("python3", "\"" + Path.Combine(ShopDir, "shop.py") + "\" " + port + " --paid \"" + PaidDir + "\"") { UseShellExecute = false });
            // Polls up to 100 times, 100 ms apart (about 10 seconds), and stops at the first
            // connection that succeeds; if none does, setup carries on and the tests fail on their
            // requests.
            for (int i = 0; i < 100; i++)
            {
                try { new TcpClient("127.0.0.1", port).Close(); break; } catch (SocketException) { Thread.Sleep(100); }
            }
            // Set only after the shop answers; AnUnreachableShopGivesFailAndError overwrites it
            // for a while and restores it.
            API.Base_URL = "http://127.0.0.1:" + port + "/songshop/";
        }

        public static int FreePort()
        {
            // Binding to port 0 lets the system pick an unused port, which is read back and
            // released so the shop or an unreachable-address test can use its number.
            TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }

        public void Dispose()
        {
            _shop.Kill();
            _shop.WaitForExit();
            Directory.Delete(PaidDir, true);
        }
    }

    public class ShopTests : IClassFixture<ShopFixture>
    {
        private const string ShopperMD5 = "a7896f695ee41f5f0425fa996791f74f"; // "shopper" / "karaoke" in the stand-in's users.txt
        /// <summary>
        /// A fixed password hash used for every user the tests register, and as the wrong password
        /// for shopper.
        /// </summary>
        private const string NewMD5 = "0cc175b9c0f1b6a831c399e269772661";
        private readonly ShopFixture _shop;
        /// <summary>
        /// A new API per test instance, so a session stored by one test's login is not seen by
        /// another.
        /// </summary>
        private readonly API _api = new API();

        public ShopTests(ShopFixture shop)
        {
            _shop = shop;
        }

        private static string TempDir()
        {
            return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "melvatro_" + Guid.NewGuid().ToString("N"))).FullName;
        }

        private string NewUser()
        {
            // The Guid keeps every registered name new, so registration succeeds on every run
            // against the same shop data.
            string name = "user_" + Guid.NewGuid().ToString("N");
            Assert.Equal("success", _api.Register_User(name, "Ann", "Lee", name + "@example.invalid", NewMD5, "US", "US-CA").Result);
            return name;
        }

        [Fact]
        public void Get_Library_ExtractsTheShopsXmlFiles()
        {
            string dir = TempDir();
            try
            {
                Assert.Equal("OK", _api.Get_Library(dir));
                // Every XML file in the shop's data/songs must be extracted with the same name and
                // identical text; extra files in dir are not checked.
                foreach (string xml in Directory.GetFiles(Path.Combine(_shop.ShopDir, "data", "songs"), "*.xml"))
                {
                    Assert.Equal(File.ReadAllText(xml), File.ReadAllText(Path.Combine(dir, Path.GetFileName(xml))));
                }
            }
            finally { Directory.Delete(dir, true); }
        }

        [Fact]
        public void Get_Library_RejectsAMissingFolder()
        {
            // A folder that does not exist must give this exact message.
            Assert.Equal("Fail: Invalid Path", _api.Get_Library(Path.Combine(Path.GetTempPath(), "no_such_" + Guid.NewGuid().ToString("N"))));
        }

        [Fact]
        public void Get_Countries_ReturnsTheShopsList()
        {
            // The shop's country and state list must come back verbatim after the "OK: " prefix.
            Assert.Equal("OK: " + File.ReadAllText(Path.Combine(_shop.ShopDir, "data", "states_and_countries.txt")), _api.Get_Countries());
        }

        [Fact]
        public void Register_User_AddsAUserWhoCanLogIn()
        {
            string name = "user_" + Guid.NewGuid().ToString("N");
            Responce registered = _api.Register_User(name, "Ann", "Lee", name + "@example.invalid", NewMD5, "US", "US-CA");
            Assert.Equal("success", registered.Result);
            Assert.Equal("user " + name + " created", registered.Details);
            Assert.Equal("success", _api.Login_User(name, NewMD5).Result);
        }

        [Fact]
        public void Login_User_KeepsTheShopsSession()
        {
            Responce login = _api.Login_User("shopper", ShopperMD5);
            Assert.Equal("success", login.Result);
            Assert.Equal("welcome shopper", login.Details);
            Assert.NotEmpty(login.Session_ID);
            // Login_User also stores the session on the API object; the Order tests depend on this
            // by logging in on the same instance before Order_Track.
            Assert.Equal(login.Session_ID, _api.Session_ID);
        }

        [Fact]
        public void Login_User_WithAWrongPasswordFailsWithTheShopsError()
        {
            Responce login = _api.Login_User("shopper", NewMD5);
            Assert.Equal("failed", login.Result);
            Assert.Equal("invalid username or password", login.Details);
        }

        [Fact]
        public void Order_Track_IsDeclinedForAnUnpaidUser()
        {
            Assert.Equal("success", _api.Login_User(NewUser(), NewMD5).Result);
            // The user has no file in PaidDir, so the order must be declined with an empty link
            // list.
            Responce order = _api.Order_Track("mp3", "MT0001", "4111111111111111", "123", "12", "2030");
            Assert.Equal("declined", order.Result);
            Assert.Empty(order.Download_url);
        }

        [Fact]
        public void Order_Track_GivesDownloadLinksOnceTheTestSetTheUserPaid()
        {
            string name = NewUser();
            // An empty file named after the user in the folder given to the shop as --paid marks
            // that user paid before they log in.
            File.WriteAllText(Path.Combine(_shop.PaidDir, name), "");
            Responce login = _api.Login_User(name, NewMD5);
            // Two comma-separated IDs must give two links in the same order, checked by their last
            // path segment, so ".../MT0004.cdg" becomes "MT0004.cdg".
            Responce order = _api.Order_Track("cdg", "MT0001,MT0004", "4111111111111111", "123", "12", "2030");
            Assert.Equal("success", order.Result);
            // The order reply carries the same session that the login returned.
            Assert.Equal(login.Session_ID, order.Session_ID);
            Assert.Equal(new[] { "MT0001.cdg", "MT0004.cdg" }, order.Download_url.Select(u => u.Substring(u.LastIndexOf('/') + 1)));
        }

        [Fact]
        public void AnUnreachableShopGivesFailAndError()
        {
            string shop = API.Base_URL;
            // A freshly probed free port has nothing listening, so every call fails to connect:
            // string results start with "Fail: ", and Responce calls put "ERROR: " in Result.
            API.Base_URL = "http://127.0.0.1:" + ShopFixture.FreePort() + "/songshop/";
            string dir = TempDir();
            try
            {
                Assert.StartsWith("Fail: ", _api.Get_Library(dir));
                Assert.StartsWith("Fail: ", _api.Get_Countries());
                Assert.StartsWith("ERROR: ", _api.Register_User("x", "x", "x", "x@example.invalid", "x", "US", "US-CA").Result);
                Assert.StartsWith("ERROR: ", _api.Login_User("shopper", ShopperMD5).Result);
                Assert.StartsWith("ERROR: ", _api.Order_Track("mp3", "MT0001", "", "", "", "").Result);
            }
            finally
            {
                // Restored in finally so later tests in the class still reach the shop even when
                // an assertion above fails.
                API.Base_URL = shop;
                Directory.Delete(dir, true);
            }
        }
    }
}
