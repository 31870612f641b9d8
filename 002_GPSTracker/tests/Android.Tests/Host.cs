using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Threading.Tasks;
using System.Xml.Linq;
using Android.Locations;
using Android.Preferences;
using Android.Widget;
using AndroidStandIn;
using SQLite;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace GpsTracker.Tests
{
    /// <summary>
    /// A fresh phone with its own temporary HOME (TrackApp.db in HOME/Documents), the server address
    /// pointed at 127.0.0.1 and a listener there on the activity's port as the tracking server.
    /// </summary>
    public sealed class Host : IDisposable
    {
        readonly string home = Directory.CreateTempSubdirectory("gpstracker-test-").FullName;
        readonly TcpListener server = new TcpListener(IPAddress.Loopback, 10001);
        public readonly StringWriter Screen = new StringWriter();
        public MainActivity Activity = new MainActivity();

        public Host()
        {
            Directory.CreateDirectory(Path.Combine(home, "Documents"));
            Environment.SetEnvironmentVariable("HOME", home);
            Phone.Reset();
            Phone.Screen = Screen;
            Phone.Logcat = TextWriter.Null;
            PreferenceManager.GetDefaultSharedPreferences(Activity).Edit().PutString("server_address", "127.0.0.1").Commit();
            server.Start();
        }

        public MainActivity Launch() => Phone.Launch(Activity);

        /// <summary>Waits until the activity's sends, which run off the UI thread, are done.</summary>
        public static void WaitForSends() => ((Task)typeof(MainActivity).GetField("_sendTask", BindingFlags.NonPublic | BindingFlags.Static).GetValue(null)).Wait();

        /// <summary>The tracking server goes down (connections to it are refused) or comes back.</summary>
        public void StopServer() => server.Stop();
        public void StartServer() => server.Start();

        public static void Fix(double latitude, double longitude, float speed = 10) =>
            Phone.ReportFix(new Location("fused") { Latitude = latitude, Longitude = longitude, Speed = speed, Bearing = 90, Accuracy = 5, Time = DateTimeOffset.Now.ToUnixTimeMilliseconds() });

        public void Press(int buttonId) => Activity.FindViewById<Button>(buttonId).PerformClick();
        public bool Enabled(int buttonId) => Activity.FindViewById<Button>(buttonId).Enabled;
        public ListView List => Activity.FindViewById<ListView>(Resource.Id.LstViewMain);

        /// <summary>The list's rows as "Left=Right".</summary>
        public string[] Rows => Enumerable.Range(0, List.ChildCount).Select(i => List.GetChildAt(i))
            .Select(r => r.FindViewById<TextView>(Resource.Id.txtLeftItem).Text + "=" + r.FindViewById<TextView>(Resource.Id.txtRightItem).Text).ToArray();

        /// <summary>The messages that reached the tracking server since the last call.</summary>
        public List<XElement> Messages()
        {
            WaitForSends();
            var messages = new List<XElement>();
            while (server.Pending())
                using (var client = server.AcceptTcpClient())
                using (var reader = new StreamReader(client.GetStream()))
                    messages.Add(XDocument.Parse(reader.ReadToEnd()).Root);
            return messages;
        }

        public static IEnumerable<int> Events(IEnumerable<XElement> messages) => messages.Select(m => (int)m.Element("EventID"));

        public int StoredRows()
        {
            WaitForSends();
            using (var db = new SQLiteConnection(Path.Combine(home, "Documents", "TrackApp.db")))
                return db.ExecuteScalar<int>("select count(*) from GpsLogData");
        }

        public void Dispose()
        {
            WaitForSends();
            server.Stop();
            Phone.Reset();
            Directory.Delete(home, true);
        }
    }
}
