/*
 * Downloads the library's XML files into a temp folder and lists them, then prints the country
 * list and the results of registering, logging in and ordering tracks. The user name and password
 * come from the first two arguments, with fixed fallbacks, and the password is sent only as its
 * MD5 hex digest.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace MelvaTro.Example
{
    // Calls the shop's five API calls in order and prints each answer.
    // The shop is at MELVATRO_BASE_URL (e.g. http://127.0.0.1:18751/songshop/ for stubs/MelvaTroShop).
    class Program
    {
        static void Main(string[] args)
        {
            API api = new API();
            api.Merchant = "example";
            string userName = args.Length > 0 ? args[0] : "example_user";
            // Register_User and Login_User both receive this same digest.
            string md5 = MD5Hex(args.Length > 1 ? args[1] : "secret");

            string savePath = Path.Combine(Path.GetTempPath(), "melvatro_songs");
            // This does nothing if the folder already exists, so files left by earlier runs are
            // listed too.
            Directory.CreateDirectory(savePath);
            Console.WriteLine("Get_Library: " + api.Get_Library(savePath));
            foreach (string file in Directory.GetFiles(savePath, "*.xml"))
            {
                Console.WriteLine("  " + file + " (" + new FileInfo(file).Length + " bytes)");
            }

            Console.WriteLine("Get_Countries: " + api.Get_Countries());
            Print("Register_User", api.Register_User(userName, "Example", "User", userName + "@example.invalid", md5, "US", "US-CA"));
            Print("Login_User", api.Login_User(userName, md5));
            Print("Order_Track", api.Order_Track("mp3", "MT0001,MT0002", "4111111111111111", "123", "12", "2030"));
        }

        static void Print(string call, Responce r)
        {
            Console.WriteLine(call + ": Result=" + r.Result + " Details=" + r.Details + " Session_ID=" + r.Session_ID);
            foreach (string url in r.Download_url)
            {
                Console.WriteLine("  " + url);
            }
        }

        static string MD5Hex(string text)
        {
            using (MD5 md5 = MD5.Create())
            {
                // BitConverter gives dash-separated hex pairs, such as "AB-CD". Removing the
                // dashes and lowercasing turns the 16-byte hash into 32 lowercase hex characters.
                return BitConverter.ToString(md5.ComputeHash(Encoding.UTF8.GetBytes(text))).Replace("-", "").ToLowerInvariant();
            }
        }
    }
}
