// Stand-in for Android.Net, Android.Telephony and Android.Util (Log), used because Android can't
// run here. The services read the phone's state that the host sets in Phone; Log writes to Phone.Logcat.
using AndroidStandIn;

namespace Android.Net
{
    public class ConnectivityManager
    {
        /// <summary>Null while the phone has no network, as on Android.</summary>
        public NetworkInfo ActiveNetworkInfo
        {
            get
            {
                Phone.RequirePermission("android.permission.ACCESS_NETWORK_STATE");
                return Phone.NetworkConnected ? new NetworkInfo() : null;
            }
        }
    }

    public class NetworkInfo
    {
        public bool IsConnected => Phone.NetworkConnected;
    }

    public class ParseException : Java.Lang.Throwable { }
}

namespace Android.Telephony
{
    public class TelephonyManager
    {
        public string DeviceId
        {
            get
            {
                Phone.RequirePermission("android.permission.READ_PHONE_STATE");
                return Phone.Imei;
            }
        }
    }
}

namespace Android.Util
{
    public static class Log
    {
        public static int Debug(string tag, string msg) => Write('D', tag, msg);
        public static int Info(string tag, string msg) => Write('I', tag, msg);
        public static int Warn(string tag, string msg) => Write('W', tag, msg);
        public static int Error(string tag, string msg) => Write('E', tag, msg);
        public static int Error(string tag, string format, params object[] args) => Write('E', tag, string.Format(format, args));

        static int Write(char priority, string tag, string msg)
        {
            Phone.Logcat.WriteLine(priority + "/" + tag + ": " + msg);
            return msg.Length;
        }
    }
}
