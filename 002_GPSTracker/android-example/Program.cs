// Does the host's part for the Android activity on the stand-in phone (stubs/Android): starts
// MainActivity through its lifecycle, points its server address at 127.0.0.1, listens there on
// the activity's port as the tracking server's stand-in, and runs the host's and the user's steps
// from a text file, printing what the screen shows after each step.
using System;
using System.Globalization;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Threading.Tasks;
using Android.App;
using Android.Content;
using Android.Locations;
using Android.Preferences;
using Android.Widget;
using AndroidStandIn;
using GpsTracker;

/// <summary>
/// Runs one scripted session; the listener, HOME and the preference are in place before
/// MainActivity is created, and the finally block stops the listener and deletes HOME.
/// </summary>
static class Program
{
    /// <summary>
    /// Takes exactly one argument, the steps file, and returns 2 with a usage line otherwise. Every
    /// line is read up front, and each step is followed by RunPending and then Show.
    /// </summary>
    static int Main(string[] args)
    {
        if (args.Length != 1)
        {
            Console.Error.WriteLine("usage: GpsTracker.Example STEPS-FILE");
            return 2;
        }
        var steps = File.ReadAllLines(args[0]);
        // The temporary directory with its Documents folder becomes HOME, so anything the app
        // writes under HOME lands there and is deleted with it at the end.
        var home = Directory.CreateTempSubdirectory("gpstracker-home-").FullName;
        Directory.CreateDirectory(Path.Combine(home, "Documents"));
        Environment.SetEnvironmentVariable("HOME", home);
        // Listening begins before launch, so connections the activity opens during Phone.Launch
        // wait as pending until the first Show call reads them.
        var server = new TcpListener(IPAddress.Loopback, 10001);
        server.Start();
        try
        {
            Console.WriteLine("HOME " + home + ", tracking server on 127.0.0.1:10001");
            var activity = new MainActivity();
            PreferenceManager.GetDefaultSharedPreferences(activity).Edit().PutString("server_address", "127.0.0.1").Commit();
            Console.WriteLine("> launch");
            Phone.Launch(activity);
            Show(activity, server);
            foreach (var line in steps)
            {
                // Splitting without empty entries makes extra spaces harmless: "fix  1 2 3 4 5"
                // still gives six words. Blank lines and lines whose first word starts with # are
                // skipped.
                var w = line.Trim().Split(' ', StringSplitOptions.RemoveEmptyEntries);
                if (w.Length == 0 || w[0].StartsWith("#"))
                    continue;
                Console.WriteLine("> " + string.Join(" ", w));
                switch (w[0])
                {
                    case "start": Press(activity, Resource.Id.start_updates_button); break;
                    case "stop": Press(activity, Resource.Id.stop_updates_button); break;
                    case "fix":
                        // A fix needs five numbers after the word, parsed with the invariant
                        // culture so the decimal separator is a dot; a missing word or a bad
                        // number throws and ends the run.
                        Phone.ReportFix(new Location("fused")
                        {
                            Latitude = double.Parse(w[1], CultureInfo.InvariantCulture),
                            Longitude = double.Parse(w[2], CultureInfo.InvariantCulture),
                            Speed = float.Parse(w[3], CultureInfo.InvariantCulture),
                            Bearing = float.Parse(w[4], CultureInfo.InvariantCulture),
                            Accuracy = float.Parse(w[5], CultureInfo.InvariantCulture),
                            Time = DateTimeOffset.Now.ToUnixTimeMilliseconds()
                        });
                        break;
                    case "longpress": activity.FindViewById<ListView>(Resource.Id.LstViewMain).PerformItemLongClick(int.Parse(w[1])); break;
                    case "ok":
                    case "cancel":
                        if (Phone.Dialog is AlertDialog dialog)
                            dialog.GetButton((int)(w[0] == "ok" ? DialogButtonType.Positive : DialogButtonType.Negative)).PerformClick();
                        else
                            Console.WriteLine("  (no dialog on screen)");
                        break;
                    case "network": Phone.NetworkConnected = w[1] == "on"; break;
                    case "location":
                        // The user goes to the Settings screen, turns location on or off and comes back.
                        Phone.Leave(activity);
                        // GPS and network location switch together, changed while the activity is
                        // away, as in Settings.
                        Phone.GpsEnabled = Phone.NetworkLocationEnabled = w[1] == "on";
                        Phone.Return(activity);
                        break;
                    // Rotate hands back a new activity, which later steps and Show must use.
                    case "rotate": activity = Phone.Rotate(activity); break;
                    default: Console.WriteLine("  unknown step; steps: start, stop, fix LAT LON SPEED BEARING ACCURACY, longpress ROW, ok, cancel, network on|off, location on|off, rotate"); break;
                }
                Phone.RunPending();
                Show(activity, server);
            }
            return 0;
        }
        finally
        {
            server.Stop();
            Directory.Delete(home, true);
        }
    }

    /// <summary>
    /// A disabled button is reported with its caption instead of being clicked.
    /// </summary>
    static void Press(Activity activity, int id)
    {
        var button = activity.FindViewById<Button>(id);
        if (button.Enabled)
            button.PerformClick();
        else
            Console.WriteLine("  (" + button.Text + " is disabled)");
    }

    static void Show(Activity activity, TcpListener server)
    {
        // The activity sends off the UI thread: wait until its sends are done.
        ((Task)typeof(MainActivity).GetField("_sendTask", BindingFlags.NonPublic | BindingFlags.Static).GetValue(null)).Wait();
        // Each pending connection carries one message, read until the sender closes it; the regex
        // drops whitespace between tags, so ">\n  <" prints as "><" and a message fits on one
        // line.
        while (server.Pending())
        {
            using (var client = server.AcceptTcpClient())
            using (var reader = new StreamReader(client.GetStream()))
                Console.WriteLine("  [Server] " + Regex.Replace(reader.ReadToEnd().Trim(), @">\s+<", "><"));
        }
        if (activity.IsFinishing)
        {
            Console.WriteLine("  (activity finished)");
            return;
        }
        var list = activity.FindViewById<ListView>(Resource.Id.LstViewMain);
        // Each row prints as its index, left text and right text, such as "0 Tracking Status:
        // Connected".
        for (int i = 0; i < list.ChildCount; i++)
        {
            var row = list.GetChildAt(i);
            Console.WriteLine("  " + i + " " + row.FindViewById<TextView>(Resource.Id.txtLeftItem).Text + ": " + row.FindViewById<TextView>(Resource.Id.txtRightItem).Text);
        }
        var start = activity.FindViewById<Button>(Resource.Id.start_updates_button);
        var stop = activity.FindViewById<Button>(Resource.Id.stop_updates_button);
        Console.WriteLine("  buttons: " + start.Text + (start.Enabled ? " on" : " off") + ", " + stop.Text + (stop.Enabled ? " on" : " off"));
    }
}
