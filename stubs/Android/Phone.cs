// Stand-in for the phone that runs the activity, used because Android and Google Play Services
// can't run here. The host (an example or a test) sets the phone's state here, drives the
// activity's lifecycle, hands the location hardware's fixes over and runs the main thread's queue.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Android.App;
using Android.Gms.Common.Apis;
using Android.Gms.Location;
using Android.Locations;
using Android.OS;

namespace AndroidStandIn
{
    public static class Phone
    {
        public static bool PlayServicesAvailable, GpsEnabled, NetworkLocationEnabled, NetworkConnected;
        public static string Imei;
        public static int BatteryLevel, BatteryScale;
        /// <summary>Where toasts and dialogs are shown, and where the log (logcat) goes.</summary>
        public static TextWriter Screen, Logcat;
        /// <summary>The dialog on screen, if any.</summary>
        public static Dialog Dialog;

        internal static Location LastLocation;
        internal static readonly Dictionary<string, string> Preferences = new Dictionary<string, string>();
        internal static readonly List<(GoogleApiClient Client, ILocationListener Listener)> Updates = new List<(GoogleApiClient, ILocationListener)>();
        static readonly Queue<Action> mainQueue = new Queue<Action>();
        static HashSet<string> permissions;

        static Phone() { Reset(); }

        /// <summary>A fresh phone: Play Services present, both location providers on, network up.</summary>
        public static void Reset()
        {
            PlayServicesAvailable = GpsEnabled = NetworkLocationEnabled = NetworkConnected = true;
            Imei = "356938035643809";
            BatteryLevel = 80;
            BatteryScale = 100;
            Screen = Console.Out;
            Logcat = Console.Error;
            Dialog = null;
            LastLocation = null;
            Preferences.Clear();
            Updates.Clear();
            mainQueue.Clear();
        }

        internal static void Post(Action action) => mainQueue.Enqueue(action);

        /// <summary>Runs what is queued for the main thread (callbacks), as the looper does between events.</summary>
        public static void RunPending()
        {
            while (mainQueue.Count > 0)
                mainQueue.Dequeue()();
        }

        /// <summary>A fix from the GPS: kept as the last location and handed to each listener that requested updates.</summary>
        public static void ReportFix(Location fix)
        {
            if (!GpsEnabled)
                return;
            LastLocation = fix;
            foreach (var update in Updates.ToArray())
                Post(() => update.Listener.OnLocationChanged(fix));
            RunPending();
        }

        /// <summary>Starts the activity: OnCreate, then OnStart and OnResume unless it finished in OnCreate.</summary>
        public static T Launch<T>(T activity, Bundle savedInstanceState = null) where T : Activity
        {
            activity.OnCreate(savedInstanceState);
            if (!activity.IsFinishing)
                Return(activity);
            RunPending();
            return activity;
        }

        /// <summary>The user leaves the activity (Home, or the Settings screen).</summary>
        public static void Leave(Activity activity)
        {
            activity.OnPause();
            activity.OnStop();
            RunPending();
        }

        /// <summary>The user comes back to the activity.</summary>
        public static void Return(Activity activity)
        {
            activity.OnStart();
            activity.OnResume();
            RunPending();
        }

        /// <summary>The screen turns: the activity saves its state and stops, and a new one is created from that state.</summary>
        public static T Rotate<T>(T activity) where T : Activity, new()
        {
            var state = new Bundle();
            activity.OnPause();
            activity.OnSaveInstanceState(state);
            activity.OnStop();
            Dialog = null;
            return Launch(new T(), state);
        }

        /// <summary>Throws as Android does when the app's manifest does not ask for the permission.</summary>
        internal static void RequirePermission(string permission)
        {
            if (permissions == null)
            {
                var manifest = Path.Combine(AppContext.BaseDirectory, "AndroidManifest.xml");
                XNamespace android = "http://schemas.android.com/apk/res/android";
                permissions = File.Exists(manifest)
                    ? new HashSet<string>(XDocument.Load(manifest).Root.Elements("uses-permission").Select(e => (string)e.Attribute(android + "name")))
                    : new HashSet<string>();
            }
            if (!permissions.Contains(permission))
                throw new Java.Lang.SecurityException("Permission denial: the manifest does not request " + permission);
        }
    }
}
