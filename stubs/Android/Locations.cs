// Stand-in for Android.Locations (Location, LocationManager), used because Android can't run here.
// DistanceTo gives the distance in metres on the WGS84 ellipsoid (Vincenty's inverse formula).
using System;
using Android.OS;
using AndroidStandIn;

namespace Android.Locations
{
    /// <summary>
    /// Location keeps no provider and no HasSpeed, HasBearing or HasAccuracy flags, unlike
    /// Android's Location, and LocationManager answers IsProviderEnabled from the GpsEnabled and
    /// NetworkLocationEnabled flags in Phone instead of the device settings.
    /// </summary>
    public class Location : IParcelable
    {
        /// <summary>
        /// The provider argument is dropped, while Android's Location keeps it and returns it as
        /// Provider.
        /// </summary>
        public Location(string provider) { }

        public double Latitude { get; set; }
        public double Longitude { get; set; }
        /// <summary>Metres per second.</summary>
        public float Speed { get; set; }
        public float Bearing { get; set; }
        public float Accuracy { get; set; }
        /// <summary>Milliseconds since 1970-01-01 UTC.</summary>
        public long Time { get; set; }

        public float DistanceTo(Location dest)
        {
            const double a = 6378137.0, f = 1 / 298.257223563, b = a * (1 - f);
            double L = Radians(dest.Longitude - Longitude);
            double U1 = Math.Atan((1 - f) * Math.Tan(Radians(Latitude))), U2 = Math.Atan((1 - f) * Math.Tan(Radians(dest.Latitude)));
            double sinU1 = Math.Sin(U1), cosU1 = Math.Cos(U1), sinU2 = Math.Sin(U2), cosU2 = Math.Cos(U2);
            double lambda = L, previous, sinSigma, cosSigma, sigma, cos2Alpha, cos2SigmaM;
            int iterations = 0;
            do
            {
                double sinLambda = Math.Sin(lambda), cosLambda = Math.Cos(lambda);
                sinSigma = Math.Sqrt(Math.Pow(cosU2 * sinLambda, 2) + Math.Pow(cosU1 * sinU2 - sinU1 * cosU2 * cosLambda, 2));
                if (sinSigma == 0)
                    return 0;
                cosSigma = sinU1 * sinU2 + cosU1 * cosU2 * cosLambda;
                sigma = Math.Atan2(sinSigma, cosSigma);
                double sinAlpha = cosU1 * cosU2 * sinLambda / sinSigma;
                cos2Alpha = 1 - sinAlpha * sinAlpha;
                cos2SigmaM = cos2Alpha == 0 ? 0 : cosSigma - 2 * sinU1 * sinU2 / cos2Alpha;
                double C = f / 16 * cos2Alpha * (4 + f * (4 - 3 * cos2Alpha));
                previous = lambda;
                lambda = L + (1 - C) * f * sinAlpha * (sigma + C * sinSigma * (cos2SigmaM + C * cosSigma * (-1 + 2 * cos2SigmaM * cos2SigmaM)));
            } while (Math.Abs(lambda - previous) > 1e-12 && ++iterations < 200);
            double uSq = cos2Alpha * (a * a - b * b) / (b * b);
            double A = 1 + uSq / 16384 * (4096 + uSq * (-768 + uSq * (320 - 175 * uSq)));
            double B = uSq / 1024 * (256 + uSq * (-128 + uSq * (74 - 47 * uSq)));
            double deltaSigma = B * sinSigma * (cos2SigmaM + B / 4 * (cosSigma * (-1 + 2 * cos2SigmaM * cos2SigmaM)
                - B / 6 * cos2SigmaM * (-3 + 4 * sinSigma * sinSigma) * (-3 + 4 * cos2SigmaM * cos2SigmaM)));
            return (float)(b * A * (sigma - deltaSigma));
        }

        static double Radians(double degrees) => degrees * Math.PI / 180;
    }

    public class LocationManager
    {
        public const string GpsProvider = "gps";
        public const string NetworkProvider = "network";

        public bool IsProviderEnabled(string provider) => provider == GpsProvider ? Phone.GpsEnabled : provider == NetworkProvider && Phone.NetworkLocationEnabled;
    }
}
