/*
 * Data classes for tracker records: GpsLogData is the row type stored through SQLite,
 * GenericMessage repeats its fields without a key, and StatusItem holds two strings.
 */
using System;
using System.Xml.Serialization;
using SQLite;

namespace GpsTracker.AndroidHelper
{
    public class GpsLogData
    {
        public GpsLogData()
        {
        }
        /// <summary>
        /// AutoIncrement lets the database assign this key on insert.
        /// </summary>
        [PrimaryKey, AutoIncrement]
        public int Id { get; set; }

        public String CompanyName { get; set; }
        public String Imei { get; set; }
        /// <summary>
        /// Date-times are text, so ordering or parsing them depends on the format the writer chose.
        /// </summary>
        public String GpsDateTime { get; set; }
        public String DeviceSendingDateTime { get; set; }
        public double Longitude { get; set; }
        public double Latitude { get; set; }
        public double Heading { get; set; }
        public int EventId { get; set; }
        public int IgnitionStatus { get; set; }
        public double Odometer { get; set; }
        public double Speed { get; set; }
        /// <summary>
        /// Hdop alone is nullable, so a missing value stays distinct from 0; the other numbers read
        /// 0 when unset.
        /// </summary>
        public int? Hdop { get; set; }
        public int Battery { get; set; }
        public double Altitude { get; set; }
        public double Accuracy { get; set; }
    }

    /// <summary>
    /// Same fields as GpsLogData but no Id; IMEI, GPSDateTime and EventID differ only in casing.
    /// </summary>
    public class GenericMessage
    {
        public String CompanyName { get; set; }
        public String IMEI { get; set; }
        public String GPSDateTime { get; set; }
        public String DeviceSendingDateTime { get; set; }
        public double Longitude { get; set; }
        public double Latitude { get; set; }
        public double Heading { get; set; }
        public int EventID { get; set; }
        public int IgnitionStatus { get; set; }
        public double Odometer { get; set; }
        public double Speed { get; set; }
        public int? Hdop { get; set; }
        public int Battery { get; set; }
        public double Altitude { get; set; }
        public double Accuracy { get; set; }

    }
    public class StatusItem
    {
        public String LeftItem { get; set; }
        public String RightItem { get; set; }
    }
}
