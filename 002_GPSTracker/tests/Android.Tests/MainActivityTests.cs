using System;
using System.IO;
using System.Linq;
using System.Xml.Serialization;
using Android.App;
using Android.Content;
using Android.Locations;
using AndroidStandIn;
using GpsTracker.AndroidHelper;
using Xunit;

namespace GpsTracker.Tests
{
    public class MainActivityTests
    {
        const int Start = Resource.Id.start_updates_button, Stop = Resource.Id.stop_updates_button;

        /// <summary>
        /// The caller owns the returned host and must dispose it, which every test does with using.
        /// </summary>
        static Host Tracking()
        {
            var host = new Host();
            host.Launch();
            host.Press(Start);
            return host;
        }

        [Fact]
        public void StartShowsTheStatusList()
        {
            using (var host = new Host())
            {
                host.Launch();
                // Right after launch there are nine rows, and the IMEI row is still empty before
                // any fix.
                Assert.Equal(9, host.Rows.Length);
                Assert.Equal("Tracking Status=Connected", host.Rows[0]);
                Assert.Equal("Device IMEI=", host.Rows[8]);
            }
        }

        [Fact]
        public void WithoutPlayServicesItSaysSoAndFinishes()
        {
            using (var host = new Host())
            {
                Phone.PlayServicesAvailable = false;
                host.Launch();
                Assert.Contains("[Toast] Google Play Services is not installed", host.Screen.ToString());
                Assert.True(host.Activity.IsFinishing);
            }
        }

        [Fact]
        public void StartUpdatesSendsEvent7SwapsButtonsAndRequestsUpdates()
        {
            using (var host = new Host())
            {
                Host.Fix(52.52, 13.405);
                host.Launch();
                // Launch alone already sends one event 7 and leaves Start enabled; pressing Start
                // sends a second 7 and swaps the buttons, and only fixes after that give event
                // 124.
                Assert.Equal(new[] { 7 }, Host.Events(host.Messages()));
                Assert.True(host.Enabled(Start));
                Assert.False(host.Enabled(Stop));
                host.Press(Start);
                Assert.Equal(new[] { 7 }, Host.Events(host.Messages()));
                Assert.False(host.Enabled(Start));
                Assert.True(host.Enabled(Stop));
                Host.Fix(52.53, 13.41);
                Assert.Equal(new[] { 124 }, Host.Events(host.Messages()));
            }
        }

        [Fact]
        public void WithLocationOffTheListSaysDisconnectedAndStartAsksToEnableIt()
        {
            using (var host = new Host())
            {
                // With network location off, Start only shows a toast and stays enabled, and fixes
                // send nothing.
                Phone.NetworkLocationEnabled = false;
                host.Launch();
                Assert.Equal("Tracking Status=Disconnected", host.Rows[0]);
                host.Press(Start);
                Assert.Contains("[Toast] Please enable location", host.Screen.ToString());
                Assert.True(host.Enabled(Start));
                Host.Fix(52.52, 13.405);
                Assert.Empty(host.Messages());
                // The user turns location on without leaving the activity and taps Start.
                Phone.NetworkLocationEnabled = true;
                host.Press(Start);
                // Pressing Start again and running the phone's queued work comes before the fix,
                // and then events 7 and 124 arrive in that order.
                Phone.RunPending();
                Host.Fix(52.53, 13.41);
                Assert.Equal(new[] { 7, 124 }, Host.Events(host.Messages()));
            }
        }

        [Fact]
        public void AFixIsShownStoredSentAndDeleted()
        {
            using (var host = Tracking())
            {
                Host.Fix(52.52, 13.405, 10);
                var message = Assert.Single(host.Messages());
                Assert.Equal(124, (int)message.Element("EventID"));
                Assert.Equal(52.52, (double)message.Element("Latitude"));
                Assert.Equal(13.405, (double)message.Element("Longitude"));
                // A fix speed of 10 becomes 36 in the message and "Speed=36 Kmh" on screen: 10 ×
                // 3.6 = 36.
                Assert.Equal(36, (double)message.Element("Speed"));
                Assert.Equal("356938035643809", (string)message.Element("IMEI"));
                Assert.Equal(new[] { "Tracking Status=Active(Long press for SOS)", "Longitude=13.405°", "Latitude=52.52°", "Accuracy=5°",
                    "Heading=90°", "Speed=36 Kmh", "Odometer=0 Km", "Time=" + (string)message.Element("GPSDateTime"), "Device IMEI=356938035643809" }, host.Rows);
                Assert.Matches("^[0-9]{14}$", (string)message.Element("GPSDateTime"));
                // No row is left stored once the fix has been sent.
                Assert.Equal(0, host.StoredRows());
            }
        }

        [Fact]
        public void OfflineRowsStayUntilAFixComesWithTheNetworkUp()
        {
            using (var host = Tracking())
            {
                // Offline, both fixes are stored and nothing is sent; the first fix with the
                // network back sends the stored ones first, in order 52.52 and 52.53, then 52.54,
                // and empties the table.
                Phone.NetworkConnected = false;
                Host.Fix(52.52, 13.405);
                Host.Fix(52.53, 13.41);
                Assert.Empty(host.Messages());
                Assert.Equal(2, host.StoredRows());
                Phone.NetworkConnected = true;
                Host.Fix(52.54, 13.42);
                var messages = host.Messages();
                Assert.Equal(new[] { 52.52, 52.53, 52.54 }, messages.Select(m => (double)m.Element("Latitude")));
                Assert.All(messages, m => Assert.Matches("^[0-9]{14}$", (string)m.Element("GPSDateTime")));
                Assert.Equal(0, host.StoredRows());
            }
        }

        [Fact]
        public void RowsStayWhileTheServerIsUnreachable()
        {
            using (var host = Tracking())
            {
                // With connections refused the fix stays stored; after the restart the next fix
                // sends both in order.
                host.StopServer();
                Host.Fix(52.52, 13.405);
                Assert.Equal(1, host.StoredRows());
                host.StartServer();
                Host.Fix(52.53, 13.41);
                Assert.Equal(new[] { 52.52, 52.53 }, host.Messages().Select(m => (double)m.Element("Latitude")));
                Assert.Equal(0, host.StoredRows());
            }
        }

        [Fact]
        public void LongPressOnTheActiveRowAsksAndOkSendsEvent153()
        {
            using (var host = Tracking())
            {
                Host.Fix(52.52, 13.405);
                host.Messages();
                // Long-pressing row 0 after a fix shows an AlertDialog; OK sends event 153 and the
                // dialog is gone afterwards.
                host.List.PerformItemLongClick(0);
                var dialog = Assert.IsType<AlertDialog>(Phone.Dialog);
                dialog.GetButton((int)DialogButtonType.Positive).PerformClick();
                Assert.Equal(new[] { 153 }, Host.Events(host.Messages()));
                Assert.Null(Phone.Dialog);
            }
        }

        [Fact]
        public void SosOnlyFromTheActiveRowNotOnCancelAndOfflineAsksForInternet()
        {
            using (var host = Tracking())
            {
                // No dialog before any fix, none for a row other than 0, nothing sent on Cancel,
                // and offline only a toast.
                host.List.PerformItemLongClick(0);
                Assert.Null(Phone.Dialog);
                Host.Fix(52.52, 13.405);
                host.Messages();
                host.List.PerformItemLongClick(1);
                Assert.Null(Phone.Dialog);
                host.List.PerformItemLongClick(0);
                ((AlertDialog)Phone.Dialog).GetButton((int)DialogButtonType.Negative).PerformClick();
                Assert.Empty(host.Messages());
                Phone.NetworkConnected = false;
                host.List.PerformItemLongClick(0);
                Assert.Null(Phone.Dialog);
                Assert.Contains("[Toast] Please enable internet connectivity.", host.Screen.ToString());
            }
        }

        [Fact]
        public void StopUpdatesSendsEvent8SwapsButtonsAndRemovesUpdates()
        {
            using (var host = Tracking())
            {
                Host.Fix(52.52, 13.405);
                host.Messages();
                // Stop sends event 8, shows Disconnected and swaps the buttons back; later fixes
                // send nothing.
                host.Press(Stop);
                Assert.Equal(new[] { 8 }, Host.Events(host.Messages()));
                Assert.Equal("Tracking Status=Disconnected", host.Rows[0]);
                Assert.True(host.Enabled(Start));
                Assert.False(host.Enabled(Stop));
                Host.Fix(52.53, 13.41);
                Assert.Empty(host.Messages());
            }
        }

        [Fact]
        public void RotationKeepsTrackingTheLastLocationAndTime()
        {
            using (var host = Tracking())
            {
                Host.Fix(52.52, 13.405);
                var time = host.Rows[7];
                // host.Activity must be replaced, since Press, Enabled and Rows read whatever
                // activity it holds.
                host.Activity = Phone.Rotate(host.Activity);
                Assert.False(host.Enabled(Start));
                Assert.True(host.Enabled(Stop));
                // After rotation, the buttons, the latitude and the Time row carry over, and new
                // fixes still send 124.
                Assert.Contains("Latitude=52.52°", host.Rows);
                Assert.Contains(time, host.Rows);
                host.Messages();
                Host.Fix(52.53, 13.41);
                Assert.Equal(new[] { 124 }, Host.Events(host.Messages()));
            }
        }

        [Fact]
        public void DistanceIsInKilometresAndTheOdometerShowsIt()
        {
            Func<double, Location> at = latitude => new Location("test") { Latitude = latitude };
            // Along a meridian one degree of latitude is about 110.57 km, so 0 to 1 shows 110.5
            // and 1 to 2 adds as much again, giving 221.1.
            Assert.InRange(new MainActivity().GetDistanceInKilometres(at(0), at(1)), 110.56, 110.59);
            using (var host = Tracking())
            {
                Host.Fix(0, 0);
                Host.Fix(1, 0);
                Assert.StartsWith("Odometer=110.5", host.Rows[6]);
                Host.Fix(2, 0);
                Assert.StartsWith("Odometer=221.1", host.Rows[6]);
                Assert.InRange(host.Messages().Select(m => (double)m.Element("Odometer")).Last(), 221.1, 221.2);
            }
        }

        [Fact]
        public void BatteryIsAWholePercentRoundedDown()
        {
            using (var host = new Host())
            {
                Phone.BatteryLevel = 45;
                Phone.BatteryScale = 50;
                // 45 / 50 is 0.9, giving 90; 2 / 3 is 0.666…, giving 66, not 67, because the value
                // is rounded down.
                Assert.Equal(90, host.Activity.GetBatteryLevel());
                Phone.BatteryLevel = 2;
                Phone.BatteryScale = 3;
                Assert.Equal(66, host.Activity.GetBatteryLevel());
            }
        }

        [Fact]
        public void ConvertObjectToXmlStringGivesTheMessagesXml()
        {
            var xml = ConvertToXml.ConvertObjectToXmlString(new GenericMessage { IMEI = "42", EventID = 153, Latitude = 1.5 });
            Assert.StartsWith("<?xml", xml);
            Assert.Contains("<EventID>153</EventID>", xml);
            var back = (GenericMessage)new XmlSerializer(typeof(GenericMessage)).Deserialize(new StringReader(xml));
            // The XML starts with a declaration and deserializes back to the same values, an unset
            // Hdop stays null, and null input throws NullReferenceException.
            Assert.Equal(("42", 153, 1.5, (int?)null), (back.IMEI, back.EventID, back.Latitude, back.Hdop));
            Assert.Throws<NullReferenceException>(() => ConvertToXml.ConvertObjectToXmlString(null));
        }
    }
}
