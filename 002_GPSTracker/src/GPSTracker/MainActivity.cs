/*
 * Runs one Android activity that reads fused location fixes through Google Play Services, shows
 * them in a list and sends each one as an XML message over TCP. OnStart connects the
 * GoogleApiClient when location is on. OnConnected seeds the current location and, once the Start
 * button has set mRequestingLocationUpdates, requests updates that arrive in OnLocationChanged.
 * Most paths that change state clear _statusItems, set _trackingStatus, EventId or both, then call
 * UpdateUi. UpdateUi rebuilds the list, extends the odometer, stores the fix in a SQLite table and
 * queues a background flush of stored rows to the server. The flushes are chained on one static
 * task so they run one after another.
 */
using Android.App;
using Android.OS;
using Android.Gms.Common;
using Android.Gms.Common.Apis;
using Android.Gms.Location;
using Android.Locations;
using Android.Widget;
using Android.Util;
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using Android.Net;
using Android.Content;
using Java.Text;
using System.Collections.Generic;
using System.Linq;
using System.Globalization;
using SQLite;
using GpsTracker.AndroidHelper;

namespace GpsTracker
{
    /// <summary>
    /// MainLauncher makes this the entry activity. It also implements the client's connection
    /// callbacks and the location listener, so Play Services calls back into this same instance.
    /// </summary>
    [Activity(Label = "GPS Tracker+", MainLauncher = true, Icon = "@drawable/MainIcon")]
    public class MainActivity : Activity, Android.Gms.Common.Apis.GoogleApiClient.IConnectionCallbacks, Android.Gms.Common.Apis.GoogleApiClient.IOnConnectionFailedListener, Android.Gms.Location.ILocationListener
    {
        protected const string TAG = "WhiteLabelUpdates";
        protected GoogleApiClient mGoogleApiClient;
        protected LocationRequest mLocationRequest;
        /// <summary>
        /// The latest fix. It stays null until OnConnected reads the last known location or
        /// OnLocationChanged delivers one, and UpdateUi records data only while it is set.
        /// </summary>
        protected Location mCurrentLocation;
        /// <summary>
        /// The fix from the previous UpdateUi run, used as the start point of the next odometer
        /// segment.
        /// </summary>
        protected Location LastLocation;

        protected Button mStartUpdatesButton;
        protected Button mStopUpdatesButton;

        protected TextView mLastUpdateTimeTextView;
        protected TextView mLatitudeTextView;
        protected TextView mLongitudeTextView;


        /// <summary>
        /// True between a Start tap and a Stop tap. It drives the button states and decides whether
        /// OnConnected and OnResume request updates. It survives rotation through the saved bundle.
        /// </summary>
        protected bool mRequestingLocationUpdates;
        protected String mLastUpdateTime;
        /// <summary>
        /// Updates are asked for every 10000 ms; the fastest interval is half of that, 5000 ms.
        /// </summary>
        public const long UPDATE_INTERVAL_IN_MILLISECONDS = 10000;
        public const long FASTEST_UPDATE_INTERVAL_IN_MILLISECONDS = UPDATE_INTERVAL_IN_MILLISECONDS / 2;

        /// <summary>
        /// These keys are shared by OnSaveInstanceState and UpdateValuesFromBundle, so both must
        /// use the same strings.
        /// </summary>
        protected const string REQUESTING_LOCATION_UPDATES_KEY = "requesting-location-updates-key";
        protected const string LOCATION_KEY = "location-key";
        protected const string LAST_UPDATED_TIME_STRING_KEY = "last-updated-time-string-key";

        bool _isGooglePlayServicesInstalled;

        private ListView _listView;
        /// <summary>
        /// Rows for the list view. ShowStatusList appends to it, so callers clear it first or the
        /// rows would repeat. The long-click handler indexes it by the tapped position.
        /// </summary>
        private List<AndroidHelper.StatusItem> _statusItems = new List<AndroidHelper.StatusItem>();
        private string _trackingStatus = "";
        /// <summary>
        /// The degree sign appended to the coordinate values in the list.
        /// </summary>
        private char degree = '\u00b0';

        public string CompanyName;
        public string Imei;
        public string GpsDateTime;
        public string DeviceSendingDateTime;
        public double Longitude;
        public double Latitude;
        public double Heading;
        /// <summary>
        /// Set by each caller before UpdateUi and copied into the stored message. It keeps its
        /// value until a caller sets another one.
        /// </summary>
        public int EventId;
        public int IgnitionStatus;
        public double Odometer;
        public double Speed;
        public int? Hdop;
        public int Battery;
        public int Status;
        public double Altitude;
        public double Accuracy;

        /// <summary>
        /// Fixes waiting to be written to SQLite. UpdateUi appends one per fix and empties the list
        /// after inserting.
        /// </summary>
        private List<AndroidHelper.GenericMessage> _gpsList = new List<AndroidHelper.GenericMessage>();
        // The flush of the stored rows that runs last, shared by all instances of the activity.
        private static Task _sendTask = Task.CompletedTask;


        protected override void OnCreate(Bundle savedInstanceState)
        {
            base.OnCreate(savedInstanceState);
            SetContentView(Resource.Layout.Main);
            _listView = FindViewById<ListView>(Resource.Id.LstViewMain);
            // Checked before anything touches mGoogleApiClient, which is built only when the check
            // passes.
            _isGooglePlayServicesInstalled = IsGooglePlayServicesInstalled();

            mStartUpdatesButton = (Button)FindViewById(Resource.Id.start_updates_button);
            mStopUpdatesButton = (Button)FindViewById(Resource.Id.stop_updates_button);

            mStartUpdatesButton.Click += StartUpdatesButtonHandler;
            mStopUpdatesButton.Click += StopUpdatesButtonHandler;


            // Defaults that UpdateValuesFromBundle overwrites when the activity is recreated.
            mRequestingLocationUpdates = false;
            mLastUpdateTime = "";

            _listView.ItemLongClick += _listView_ItemLongClick;
            if (_isGooglePlayServicesInstalled)
            {
                BuildGoogleApiClient();
                // Runs after the buttons and list view are found, because restoring calls
                // SetButtonsEnabledState and UpdateUi, and both use them.
                UpdateValuesFromBundle(savedInstanceState);
            }
            else
            {
                Log.Error("OnCreate", "Google Play Services is not installed");
                Toast.MakeText(this, "Google Play Services is not installed", ToastLength.Long).Show();
                // Finish from OnCreate makes Android skip OnStart and OnStop, which would
                // otherwise use the unbuilt client.
                Finish();
            }
        }

        /// <summary>
        /// Opens the SOS dialog only when the tapped row shows the exact text that
        /// OnLocationChanged puts in the status row. That way SOS is offered only once updates are
        /// flowing, and only with a network connected.
        /// </summary>
        private void _listView_ItemLongClick(object sender, AdapterView.ItemLongClickEventArgs e)
        {
          if(_statusItems[e.Position].RightItem == "Active(Long press for SOS)")
            {
                if(CheckInternetConnectivity())
                {
                    AlertDialog.Builder alert = new AlertDialog.Builder(this);
                    alert.SetTitle("SOS Alert");
                    alert.SetMessage("Send SOS alert?");
                    alert.SetPositiveButton("OK", (senderAlert, args) =>
                    {
                        _statusItems.Clear();
                        // UpdateUi then records and queues the current fix with this event id.
                        EventId = 153;
                        UpdateUi();
                    });
                    alert.SetNegativeButton("Cancel", (senderAlert, args) => {
                        // Cancelling changes nothing; the dialog just closes.
                        return;
                    });
                    Dialog dialog = alert.Create();
                    dialog.Show();
                }
                else
                Toast.MakeText(this, "Please enable internet connectivity.", ToastLength.Long).Show();
            }

        }

        /// <summary>
        /// Appends nine rows in a fixed order from the public fields and binds a new adapter. Row 0
        /// is the tracking status, the row the long-click handler checks.
        /// </summary>
        public void ShowStatusList()
        {
            _statusItems.Add(new AndroidHelper.StatusItem { LeftItem = "Tracking Status", RightItem = _trackingStatus });
            _statusItems.Add(new AndroidHelper.StatusItem { LeftItem = "Longitude", RightItem = Longitude.ToString(CultureInfo.InvariantCulture) + degree });
            _statusItems.Add(new AndroidHelper.StatusItem { LeftItem = "Latitude", RightItem = Latitude.ToString(CultureInfo.InvariantCulture) + degree });
            _statusItems.Add(new AndroidHelper.StatusItem { LeftItem = "Accuracy", RightItem = Accuracy.ToString(CultureInfo.InvariantCulture) + degree });
            _statusItems.Add(new AndroidHelper.StatusItem { LeftItem = "Heading", RightItem = Heading.ToString(CultureInfo.InvariantCulture) + degree });
            // Speed is already in km/h, rounded to two places by UpdateUi.
            _statusItems.Add(new AndroidHelper.StatusItem { LeftItem = "Speed", RightItem = Speed + " Kmh" });
            _statusItems.Add(new AndroidHelper.StatusItem { LeftItem = "Odometer", RightItem = Odometer + " Km" });
            _statusItems.Add(new AndroidHelper.StatusItem { LeftItem = "Time", RightItem = GpsDateTime });
            _statusItems.Add(new AndroidHelper.StatusItem { LeftItem = "Device IMEI", RightItem = Imei });
            _listView.Adapter = new AndroidHelper.StatusAdapter(this, _statusItems);
        }
        /// <summary>
        /// Returns true only for ConnectionResult.Success. Resolvable errors are logged with their
        /// text, and any other result returns false without a log.
        /// </summary>
        bool IsGooglePlayServicesInstalled()
        {
            var queryResult = GoogleApiAvailability.Instance.IsGooglePlayServicesAvailable(this);
            if (queryResult == ConnectionResult.Success)
            {
                Log.Info("MainActivity", "Google Play Services is installed on this device.");
                return true;
            }

            if (GoogleApiAvailability.Instance.IsUserResolvableError(queryResult))
            {
                string errorString = GoogleApiAvailability.Instance.GetErrorString(queryResult);
                Log.Error("MainActivity", "There is a problem with Google Play Services on this device: {0} - {1}",
                          queryResult, errorString);
            }

            return false;
        }
        /// <summary>
        /// Restores what OnSaveInstanceState wrote. On first launch the bundle is null and nothing
        /// changes. Each key is checked before it is read, so a missing key keeps the default from
        /// OnCreate.
        /// </summary>
        private void UpdateValuesFromBundle(Bundle savedInstanceState)
        {
            Log.Info(TAG, "Updating values from bundle");
            if (savedInstanceState != null)
            {
                // Update the value of mRequestingLocationUpdates from the Bundle, and make sure that
                // the Start Updates and Stop Updates buttons are correctly enabled or disabled.
                if (savedInstanceState.KeySet().Contains(REQUESTING_LOCATION_UPDATES_KEY))
                {
                    mRequestingLocationUpdates = savedInstanceState.GetBoolean(REQUESTING_LOCATION_UPDATES_KEY);
                    SetButtonsEnabledState();
                }

                // Update the value of mCurrentLocation from the Bundle and update the UI to show the
                // correct latitude and longitude.
                if (savedInstanceState.KeySet().Contains(LOCATION_KEY))
                {
                    mCurrentLocation = (Location)savedInstanceState.GetParcelable(LOCATION_KEY);
                }

                // Update the value of mLastUpdateTime from the Bundle and update the UI.
                if (savedInstanceState.KeySet().Contains(LAST_UPDATED_TIME_STRING_KEY))
                {
                    mLastUpdateTime = savedInstanceState.GetString(LAST_UPDATED_TIME_STRING_KEY);
                }
                // With a restored location this runs the full UpdateUi path, which also stores and
                // queues that fix.
                UpdateUi();
            }
        }
        /// <summary>
        /// Registers this activity for connection callbacks but does not connect. OnStart or the
        /// Start button does that.
        /// </summary>
        protected void BuildGoogleApiClient()
        {
            Log.Info(TAG, "Building GoogleApiClient");
            mGoogleApiClient = new GoogleApiClient.Builder(this)
            .AddConnectionCallbacks(this)
            .AddOnConnectionFailedListener(this)
            .AddApi(LocationServices.API)
            .Build();
            // Builds the request now so it exists before any call to StartLocationUpdates.
            CreateLocationRequest();
        }
        protected void CreateLocationRequest()
        {
            mLocationRequest = new LocationRequest();
            mLocationRequest.SetInterval(UPDATE_INTERVAL_IN_MILLISECONDS);
            mLocationRequest.SetFastestInterval(FASTEST_UPDATE_INTERVAL_IN_MILLISECONDS);
            mLocationRequest.SetPriority(LocationRequest.PriorityHighAccuracy);
        }


        /// <summary>
        /// Does nothing when updates are already requested. With either provider off it only shows
        /// a toast.
        /// </summary>
        public async void StartUpdatesButtonHandler(object sender, EventArgs e)
        {
            if (!IsLocationOff())
            {
                if ((!mRequestingLocationUpdates))
                {
                    mRequestingLocationUpdates = true;
                    _statusItems.Clear();
                    // The start event is recorded through UpdateUi before updates are requested.
                    EventId = 7;
                    UpdateUi();
                    SetButtonsEnabledState();
                    // OnStart leaves the client disconnected while location is off, so it connects
                    // here; OnConnected then starts the updates.
                    if (mGoogleApiClient.IsConnected)
                        await StartLocationUpdates();
                    else
                        mGoogleApiClient.Connect();
                }
            }
            else
                Toast.MakeText(this, "Please enable location", ToastLength.Long).Show();
        }

        public async void StopUpdatesButtonHandler(object sender, EventArgs e)
        {
            if (mRequestingLocationUpdates)
            {
                _statusItems.Clear();
                EventId = 8;
                // The stop event and status are recorded through UpdateUi before the flag goes
                // false.
                _trackingStatus = "Disconnected";
                UpdateUi();               
                mRequestingLocationUpdates = false;
                SetButtonsEnabledState();
                // A disconnected client holds no updates, and Play Services throws on one.
                if (mGoogleApiClient.IsConnected)
                    await StopLocationUpdates();
            }
        }

        /// <summary>
        /// Awaits the pending result. The fixes themselves arrive later in OnLocationChanged on
        /// this instance.
        /// </summary>
        protected async Task StartLocationUpdates()
        {
            await LocationServices.FusedLocationApi.RequestLocationUpdates(mGoogleApiClient, mLocationRequest, this);
        }
        void SetButtonsEnabledState()
        {
            if (mRequestingLocationUpdates)
            {
                mStartUpdatesButton.Enabled = false;
                mStopUpdatesButton.Enabled = true;
            }
            else
            {
                mStartUpdatesButton.Enabled = true;
                mStopUpdatesButton.Enabled = false;
            }
        }
        /// <summary>
        /// Turns mCurrentLocation into display fields, an odometer step and a stored row, then
        /// chains a flush to the server. Without a location it only redraws the list from the
        /// existing fields.
        /// </summary>
        void UpdateUi()
        {
            if (mCurrentLocation != null)
            {
                string deviceSendingDateTime = "";               
                double distanceInKilometres;   
              
                Speed = mCurrentLocation.Speed;
                if (this.LastLocation == null)
                {
                    // On the first fix the segment is 0 km, so the odometer starts from its
                    // current value.
                    LastLocation = mCurrentLocation;
                    distanceInKilometres = 0;
                }
                else
                {
                    // DistanceTo gives metres, scaled to km. For example, 250 m adds 0.25 km.
                    distanceInKilometres = GetDistanceInKilometres(mCurrentLocation, LastLocation);
                    LastLocation = mCurrentLocation;
                }
                // TotalDistance is the odometer so far, with this call's segment added below.
                double TotalDistance = Odometer;
                if (LastLocation != null)
                {
                    TotalDistance = TotalDistance + distanceInKilometres;
                }

                // The fix time, in milliseconds since the epoch, is formatted as 14 digits, year
                // first.
                var timestamp = new SimpleDateFormat("yyyyMMddHHmmss").Format(mCurrentLocation.Time);

                try
                {
                    // Produces the sending time from the device clock in the same 14-digit form.
                    deviceSendingDateTime = new SimpleDateFormat("yyyyMMddHHmmss").Format(new SimpleDateFormat("yyyyMMddHHmmss").Parse(System.DateTime.Now.ToString("yyyyMMddHHmmss")));
                }
                catch (Android.Net.ParseException e)
                {
                    e.PrintStackTrace();
                }              

                Latitude = mCurrentLocation.Latitude;
                Longitude = mCurrentLocation.Longitude;
                Heading = mCurrentLocation.Bearing;
                // Converts metres per second to km/h. For example, 5 m/s × 3.6 gives 18 km/h,
                // rounded to two places.
                Speed = Math.Round(mCurrentLocation.Speed * 3.6, 2);
                Accuracy = mCurrentLocation.Accuracy;
                this.GpsDateTime = timestamp;
                Odometer = TotalDistance;
                // Empty when the device id could not be read.
                Imei = GetDeviceImei();
                ShowStatusList();

                // The odometer is rounded to three decimals, which is whole metres.
                _gpsList.Add(new GenericMessage { CompanyName = "WhiteLabel", IMEI = GetDeviceImei(), GPSDateTime = timestamp, DeviceSendingDateTime = deviceSendingDateTime,Longitude = mCurrentLocation.Longitude, Latitude = mCurrentLocation.Latitude, Heading = mCurrentLocation.Bearing, EventID = EventId, IgnitionStatus = 1, Odometer = Math.Round(TotalDistance,3), Hdop = 9, Speed = Math.Round(mCurrentLocation.Speed * 3.6,2), Battery = GetBatteryLevel() });

                // This message only feeds the log line below; it is not stored or sent.
                GenericMessage doc = new GenericMessage();
                doc.CompanyName = "WhiteLabel";
                doc.IMEI = GetDeviceImei();
                doc.GPSDateTime = timestamp ;             
                doc.DeviceSendingDateTime = deviceSendingDateTime;
                doc.Longitude = mCurrentLocation.Longitude;
                doc.Latitude = mCurrentLocation.Latitude;
                doc.Heading = mCurrentLocation.Bearing;
                doc.IgnitionStatus = 1;
                doc.Odometer = Math.Round(TotalDistance,3);
                doc.EventID = EventId;
                doc.Hdop = 9;
                doc.Speed = Math.Round(mCurrentLocation.Speed * 3.6, 2);
                doc.Battery = GetBatteryLevel();

                string body = ConvertToXml.ConvertObjectToXmlString(doc);
                Log.Info("MainActivity", body);

                try
                {
                    // The database file lives in the app's personal documents folder and persists
                    // across runs.
                    var dbPath = Path.Combine(
                           System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments), "TrackApp.db");
                    using var db = new SQLiteConnection(dbPath);

                    // Creates the table only when missing; existing rows are kept.
                    db.CreateTable<GpsLogData>();
                    if (_gpsList.Count >= 1)
                    {
                        foreach (var gps in _gpsList)
                        {
                            GpsLogData dataToAdd = new GpsLogData { Latitude = gps.Latitude, Longitude = gps.Longitude, Altitude = gps.Altitude, Speed = gps.Speed, Heading = gps.Heading, GpsDateTime = gps.GPSDateTime, DeviceSendingDateTime = gps.DeviceSendingDateTime, IgnitionStatus = gps.IgnitionStatus, Hdop = gps.Hdop, Battery = gps.Battery, Odometer = gps.Odometer, EventId = gps.EventID, Imei = gps.IMEI, CompanyName = gps.CompanyName };
                            db.Insert(dataToAdd);
                        }
                        _gpsList.Clear();
                    }

                    // The network state is read now, on the UI thread, and the flush uses that
                    // snapshot later.
                    bool isNetworkAvailable = (Android.Net.ConnectivityManager)GetSystemService(Context.ConnectivityService) is var connectivityManager  && connectivityManager.ActiveNetworkInfo is var activeNetworkInfo && activeNetworkInfo != null && activeNetworkInfo.IsConnected;           

                    // Stored rows are flushed only while a network is connected. Offline fixes
                    // build up in the database until a later fix arrives with the network up.
                    // The flush runs off the UI thread, on its own connection, and only after the
                    // previous flush has finished, so no row is sent twice.
                    _sendTask = _sendTask.ContinueWith(previous =>
                    {
                        // ContinueWith with default options runs even when the previous flush
                        // threw, so one failure does not block later flushes. Exceptions raised
                        // inside stay in the task and are not caught by the handlers below.
                        using (var db = new SQLiteConnection(dbPath))
                        {
                            if (db.Table<GpsLogData>().Count() != 0 && isNetworkAvailable)
                            {
                                foreach (GpsLogData objItem in db.Table<GpsLogData>())
                                {
                                    Android.Util.Log.Debug(TAG, "SEND STRING " + objItem.Id);
                                    // Each stored row sends the XML of its own fix.
                                    GenericMessage message = new GenericMessage { CompanyName = objItem.CompanyName, IMEI = objItem.Imei, GPSDateTime = objItem.GpsDateTime, DeviceSendingDateTime = objItem.DeviceSendingDateTime, Longitude = objItem.Longitude, Latitude = objItem.Latitude, Altitude = objItem.Altitude, Heading = objItem.Heading, EventID = objItem.EventId, IgnitionStatus = objItem.IgnitionStatus, Odometer = objItem.Odometer, Hdop = objItem.Hdop, Speed = objItem.Speed, Battery = objItem.Battery, Accuracy = objItem.Accuracy };

                                    // The row is deleted only once its message went out, else it
                                    // stays for a later flush.
                                    if (SendXmlMessageToServer(ConvertToXml.ConvertObjectToXmlString(message)))
                                    {
                                        // Deletes by the row's primary key.
                                        db.Delete<GpsLogData>(objItem.Id);
                                        Android.Util.Log.Debug(TAG, "DELETE RECORD " + objItem.Id);
                                    }
                                }
                            }
                        }
                    });

                }
                catch (Java.Net.UnknownServiceException exp)
                {
                    Log.Debug(TAG, "UpdateUi inner exception--" + exp.Message);

                }
                catch (System.Exception exp)
                {
                    Log.Debug(TAG, "UpdateUi inner exception--" + exp.Message);
                }

            }
            else
            {
                ShowStatusList();
            }
        }

        /// <summary>
        /// Removes the updates registered for this listener on the current client.
        /// </summary>
        protected async Task StopLocationUpdates()
        {
            await LocationServices.FusedLocationApi.RemoveLocationUpdates(mGoogleApiClient, this);
        }
        /// <summary>
        /// Each start clears the list and redraws it with the new status.
        /// </summary>
        protected override void OnStart()
        {
            base.OnStart();
            // Connects only when both location providers are on. Otherwise the client stays
            // disconnected until a later OnStart or a tap on Start updates.
            if (!IsLocationOff())
            {
                // With an existing location, UpdateUi below also records a row with this event id.
                EventId = 7;
                mGoogleApiClient.Connect();
                _statusItems.Clear();
                _trackingStatus = "Connected";
                UpdateUi();
            }
            else
            {
                _statusItems.Clear();
                _trackingStatus = "Disconnected";
                UpdateUi();
            }
        }
        /// <summary>
        /// Re-requests updates only when the client is already connected and the user has pressed
        /// Start.
        /// </summary>
        protected override async void OnResume()
        {
            base.OnResume();
            if (mGoogleApiClient.IsConnected && mRequestingLocationUpdates)
            {
                await StartLocationUpdates();
            }
        }
        protected override async void OnPause()
        {
            base.OnPause();
            if (mGoogleApiClient.IsConnected && mRequestingLocationUpdates)
            {
                await StartLocationUpdates();
            }
        }
        protected override void OnStop()
        {
            // Disconnecting drops the client's location updates. OnStart reconnects when location
            // is on, and OnConnected requests them again if the flag is still set.
            mGoogleApiClient.Disconnect();
            base.OnStop();
            Log.Debug("OnStop", "OnStop called, Going to Background");
        }

        /// <summary>
        /// Seeds mCurrentLocation from the last known location only on the first connection. That
        /// value may be null, in which case UpdateUi only redraws. Updates are requested only after
        /// Start.
        /// </summary>
        public async void OnConnected(Bundle connectionHint)
        {
            Log.Info(TAG, "Connected to GoogleApiClient");

            if (mCurrentLocation == null)
            {
                mCurrentLocation = LocationServices.FusedLocationApi.GetLastLocation(mGoogleApiClient);
                mLastUpdateTime = DateTime.Now.TimeOfDay.ToString();
                _statusItems.Clear();
                _trackingStatus = "Connected";
                UpdateUi();
            }
            if (mRequestingLocationUpdates)
                await StartLocationUpdates();
        }

        /// <summary>
        /// Reconnects right away. OnConnected then requests updates again if the flag is still set.
        /// </summary>
        public void OnConnectionSuspended(int cause)
        {
            Log.Info(TAG, "Connection suspended");
            _statusItems.Clear();
            _trackingStatus = "Connection Suspended";
            UpdateUi();  
           mGoogleApiClient.Connect();
        }

        /// <summary>
        /// Only shows the status and logs the error code; nothing retries the connection.
        /// </summary>
        public void OnConnectionFailed(ConnectionResult result)
        {
            _statusItems.Clear();
            _trackingStatus = "Connection Failed";
            UpdateUi();
            Log.Info(TAG, "Connection failed: ConnectionResult.getErrorCode() = " + result.ErrorCode);
        }
        /// <summary>
        /// Each delivered fix gets its own event id and the status text that enables the SOS long
        /// press, then runs the full UpdateUi path.
        /// </summary>
        public void OnLocationChanged(Android.Locations.Location location)
        {
            mCurrentLocation = location;
            mLastUpdateTime = DateTime.Now.TimeOfDay.ToString();
            _statusItems.Clear();
            _trackingStatus = "Active";
            EventId = 124;
            _trackingStatus = "Active(Long press for SOS)";
            UpdateUi();
            Log.Debug("LocationClient", "Location updated");
        }
        /// <summary>
        /// Saves the three values that UpdateValuesFromBundle restores under the same keys. The
        /// location may be null here.
        /// </summary>
        protected override void OnSaveInstanceState(Bundle outState)
        {
            outState.PutBoolean(REQUESTING_LOCATION_UPDATES_KEY, mRequestingLocationUpdates);
            outState.PutParcelable(LOCATION_KEY, mCurrentLocation);
            outState.PutString(LAST_UPDATED_TIME_STRING_KEY, mLastUpdateTime);
            base.OnSaveInstanceState(outState);
        }
        /// <summary>
        /// Gives the straight-line distance from Location.DistanceTo in metres, scaled to
        /// kilometres.
        /// </summary>
        public float GetDistanceInKilometres(Location p1, Location p2)
        {
            return p1.DistanceTo(p2) * 0.001f;
        }


        public bool SendXmlMessageToServer(string xmlMessage)
        {
            try
            {
                // The socket is closed when the using block ends, so every message opens a fresh
                // TCP connection. The call is synchronous and blocks the calling thread, so
                // UpdateUi calls it off the UI thread. Returns whether the message went out.
                using (var client = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp))
                {
                    // The host comes from the server_address shared preference, with a built-in
                    // default, and the port is 10001. IPAddress.Parse accepts only a literal
                    // address, so a host name throws and the method returns false.
                    var endPoint = new IPEndPoint(IPAddress.Parse(Android.Preferences.PreferenceManager.GetDefaultSharedPreferences(this).GetString("server_address", "203.0.113.10")), 10001);
                    client.Connect(endPoint);

                    Console.WriteLine("Is Connected: " + client.Connected.ToString());

                    //send message
                    byte[] msg = Encoding.UTF8.GetBytes(xmlMessage);
                    client.Send(msg);
                }
                return true;
            }
            catch (Exception e)
            {
                Console.WriteLine(e.Message);
                return false;
            }

        }

        /// <summary>
        /// Returns an empty string when reading DeviceId throws, for example without phone
        /// permission.
        /// </summary>
        public string GetDeviceImei()
        {
            //IMEI
            string id = "";
            var manager = (Android.Telephony.TelephonyManager)GetSystemService(Context.TelephonyService);
            try
            {
                id = manager.DeviceId;
            }
            catch (Exception e)
            {
                Console.WriteLine("Error" + e.Message);

            }
            return id;
        }

        public int GetBatteryLevel()
        {
            IntentFilter ifilter = new IntentFilter(Intent.ActionBatteryChanged);

            // Registering a null receiver for the sticky battery broadcast returns its last intent
            // without subscribing.
            Intent batteryStatus = RegisterReceiver(null, ifilter);
            int level = batteryStatus.GetIntExtra("level", -1);
            int scale = batteryStatus.GetIntExtra("scale", -1);

            // Converts level over scale to a whole percent. For example, level 45 of scale 50
            // gives 90.
            return (int)Math.Floor(level * 100D / scale);
        }

        /// <summary>
        /// Applies the same network test that UpdateUi uses before a flush.
        /// </summary>
        public bool CheckInternetConnectivity()
        {
            bool isNetworkAvailable = (Android.Net.ConnectivityManager)GetSystemService(Context.ConnectivityService) is var connectivityManager && connectivityManager.ActiveNetworkInfo is var activeNetworkInfo && activeNetworkInfo != null && activeNetworkInfo.IsConnected;
            return isNetworkAvailable;
        }

        /// <summary>
        /// Returns true when either the GPS or the network provider is disabled, so tracking needs
        /// both on.
        /// </summary>
        public bool IsLocationOff()
        {
           LocationManager lm = (LocationManager)GetSystemService(Context.LocationService);
            return !lm.IsProviderEnabled(LocationManager.GpsProvider) || !lm.IsProviderEnabled(LocationManager.NetworkProvider);
        }
    }
}
