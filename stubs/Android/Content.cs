// Stand-in for Android.Content, Android.Preferences and Android.Content.Res, used because Android
// can't run here. System services read the phone's state that the host sets in Phone.
using System;
using System.Collections.Generic;
using Android.Locations;
using Android.Net;
using Android.Telephony;
using AndroidStandIn;

namespace Android.Content
{
    public class Context
    {
        public const string ConnectivityService = "connectivity";
        public const string LocationService = "location";
        public const string TelephonyService = "phone";

        public object GetSystemService(string name)
        {
            switch (name)
            {
                case ConnectivityService: return new ConnectivityManager();
                case LocationService: return new LocationManager();
                case TelephonyService: return new TelephonyManager();
                default: return null;
            }
        }

        /// <summary>Gives the sticky broadcast that matches the filter; this phone keeps only the battery's.</summary>
        public Intent RegisterReceiver(BroadcastReceiver receiver, IntentFilter filter)
        {
            // The receiver is never registered and gets no broadcasts; Android registers it as
            // well as returning the sticky intent.
            if (!filter.HasAction(Intent.ActionBatteryChanged))
                return null;
            return new Intent(Intent.ActionBatteryChanged).PutExtra("level", Phone.BatteryLevel).PutExtra("scale", Phone.BatteryScale);
        }
    }

    public abstract class BroadcastReceiver { }

    public class Intent
    {
        public const string ActionBatteryChanged = "android.intent.action.BATTERY_CHANGED";
        readonly Dictionary<string, int> extras = new Dictionary<string, int>();

        /// <summary>
        /// The action is dropped, unlike Android's Intent, which keeps it.
        /// </summary>
        public Intent(string action) { }

        public Intent PutExtra(string name, int value) { extras[name] = value; return this; }
        public int GetIntExtra(string name, int defaultValue) => extras.TryGetValue(name, out var value) ? value : defaultValue;
    }

    public class IntentFilter
    {
        readonly string action;

        public IntentFilter(string action) { this.action = action; }

        public bool HasAction(string action) => this.action == action;
    }

    public enum DialogButtonType { Positive = -1, Negative = -2 }

    public class DialogClickEventArgs : EventArgs { }

    public interface ISharedPreferences
    {
        string GetString(string key, string defValue);
        ISharedPreferencesEditor Edit();
    }

    public interface ISharedPreferencesEditor
    {
        ISharedPreferencesEditor PutString(string key, string value);
        bool Commit();
    }
}

namespace Android.Content.Res
{
    public class Resources
    {
        public class NotFoundException : Exception
        {
            public NotFoundException(string message) : base(message) { }
        }
    }
}

namespace Android.Preferences
{
    using Android.Content;

    /// <summary>The app's preferences, kept by the phone while it runs.</summary>
    public static class PreferenceManager
    {
        /// <summary>
        /// Every call makes a new object backed by Phone.Preferences in memory; Android stores
        /// preferences in a file.
        /// </summary>
        public static ISharedPreferences GetDefaultSharedPreferences(Context context) => new SharedPreferences();

        class SharedPreferences : ISharedPreferences, ISharedPreferencesEditor
        {
            readonly Dictionary<string, string> edits = new Dictionary<string, string>();

            public string GetString(string key, string defValue) => Phone.Preferences.TryGetValue(key, out var value) ? value : defValue;
            public ISharedPreferencesEditor Edit() => this;
            public ISharedPreferencesEditor PutString(string key, string value) { edits[key] = value; return this; }

            public bool Commit()
            {
                foreach (var edit in edits)
                    Phone.Preferences[edit.Key] = edit.Value;
                edits.Clear();
                return true;
            }
        }
    }
}
