// Stand-in for Google Play Services (GoogleApiAvailability, GoogleApiClient, the fused location
// API), used because Play Services can't run here. Connect calls back OnConnected from the main
// thread's queue after the call returns; fixes go to the listeners that requested updates through
// a connected client, until they are removed or the client disconnects.
using System.Threading.Tasks;
using Android.Content;
using Android.Gms.Common;
using Android.Gms.Common.Apis;
using Android.OS;
using Android.Util;
using AndroidStandIn;

namespace Android.Gms.Common
{
    public class ConnectionResult
    {
        public const int Success = 0;
        public const int ServiceMissing = 1;

        public ConnectionResult(int errorCode) { ErrorCode = errorCode; }

        public int ErrorCode { get; }
    }

    public class GoogleApiAvailability
    {
        public static GoogleApiAvailability Instance { get; } = new GoogleApiAvailability();

        public int IsGooglePlayServicesAvailable(Context context) => Phone.PlayServicesAvailable ? ConnectionResult.Success : ConnectionResult.ServiceMissing;
        public bool IsUserResolvableError(int errorCode) => errorCode == ConnectionResult.ServiceMissing;
        public string GetErrorString(int errorCode) => errorCode == ConnectionResult.Success ? "SUCCESS" : errorCode == ConnectionResult.ServiceMissing ? "SERVICE_MISSING" : "UNKNOWN_ERROR_CODE(" + errorCode + ")";
    }
}

namespace Android.Gms.Common.Apis
{
    public class Api { }

    public class GoogleApiClient
    {
        IConnectionCallbacks callbacks;
        IOnConnectionFailedListener failedListener;
        bool connecting;

        public interface IConnectionCallbacks
        {
            void OnConnected(Bundle connectionHint);
            void OnConnectionSuspended(int cause);
        }

        public interface IOnConnectionFailedListener
        {
            void OnConnectionFailed(ConnectionResult result);
        }

        public bool IsConnected { get; private set; }

        public void Connect()
        {
            if (IsConnected || connecting)
                return;
            connecting = true;
            Phone.Post(() =>
            {
                if (!connecting)
                    return;
                connecting = false;
                if (Phone.PlayServicesAvailable)
                {
                    IsConnected = true;
                    callbacks?.OnConnected(null);
                }
                else
                    failedListener?.OnConnectionFailed(new ConnectionResult(ConnectionResult.ServiceMissing));
            });
        }

        public void Disconnect()
        {
            connecting = IsConnected = false;
            Phone.Updates.RemoveAll(u => u.Client == this);
        }

        public class Builder
        {
            readonly GoogleApiClient client = new GoogleApiClient();

            public Builder(Context context) { }

            /// <summary>
            /// The API is not recorded or checked later; Play Services rejects calls to an API that
            /// was not added.
            /// </summary>
            public Builder AddApi(Api api) => this;
            public Builder AddConnectionCallbacks(IConnectionCallbacks listener) { client.callbacks = listener; return this; }
            public Builder AddOnConnectionFailedListener(IOnConnectionFailedListener listener) { client.failedListener = listener; return this; }
            public GoogleApiClient Build() => client;
        }
    }
}

namespace Android.Gms.Location
{
    public interface ILocationListener
    {
        void OnLocationChanged(Android.Locations.Location location);
    }

    public class LocationRequest
    {
        public const int PriorityHighAccuracy = 100;

        /// <summary>The host decides when fixes come, so the request's settings are not kept.</summary>
        public LocationRequest SetInterval(long millis) => this;
        public LocationRequest SetFastestInterval(long millis) => this;
        public LocationRequest SetPriority(int priority) => this;
    }

    public static class LocationServices
    {
        public static readonly Api API = new Api();
        public static FusedLocationProviderApi FusedLocationApi { get; } = new FusedLocationProviderApi();
    }

    public class FusedLocationProviderApi
    {
        public Task RequestLocationUpdates(GoogleApiClient client, LocationRequest request, ILocationListener listener)
        {
            Phone.RequirePermission("android.permission.ACCESS_FINE_LOCATION");
            // Only logs a warning when the client is not connected; Play Services throws
            // IllegalStateException there.
            if (!client.IsConnected)
                Log.Warn("FusedLocationApi", "GoogleApiClient is not connected yet: no updates requested");
            else if (!Phone.Updates.Contains((client, listener)))
                Phone.Updates.Add((client, listener));
            return Task.CompletedTask;
        }

        public Task RemoveLocationUpdates(GoogleApiClient client, ILocationListener listener)
        {
            Phone.Updates.RemoveAll(u => u.Listener == listener);
            return Task.CompletedTask;
        }

        public Android.Locations.Location GetLastLocation(GoogleApiClient client)
        {
            Phone.RequirePermission("android.permission.ACCESS_FINE_LOCATION");
            return Phone.LastLocation;
        }
    }
}
