// Stand-in for the Java classes that the activity uses (java.lang, java.net, java.text, java.util),
// used because Android's Java runtime can't run here. SimpleDateFormat works in the local time zone.
using System;
using System.Globalization;
using System.Linq;
using AndroidStandIn;

namespace Java.Lang
{
    public class Throwable : Exception
    {
        public Throwable() { }
        public Throwable(string message) : base(message) { }

        public void PrintStackTrace() => Phone.Logcat.WriteLine("W/System.err: " + this);
    }

    public class SecurityException : Throwable
    {
        public SecurityException(string message) : base(message) { }
    }
}

namespace Java.Net
{
    public class UnknownServiceException : Java.Lang.Throwable { }
}

namespace Java.Util
{
    public class Date
    {
        public Date(long time) { Time = time; }

        /// <summary>Milliseconds since 1970-01-01 UTC.</summary>
        public long Time { get; }
    }
}

namespace Java.Text
{
    public class ParseException : Java.Lang.Throwable
    {
        public ParseException(string message, int errorOffset) : base(message) { ErrorOffset = errorOffset; }

        public int ErrorOffset { get; }
    }

    public class SimpleDateFormat
    {
        readonly string pattern;

        /// <summary>Takes the pattern letters y, M, d, H, m and s, which mean the same in .NET's custom formats.</summary>
        public SimpleDateFormat(string pattern)
        {
            if (pattern.Any(c => char.IsLetter(c) && "yMdHms".IndexOf(c) < 0))
                throw new ArgumentException("pattern letter not supported by this stand-in: " + pattern);
            this.pattern = pattern;
        }

        public string Format(long millis) => DateTimeOffset.FromUnixTimeMilliseconds(millis).ToLocalTime().ToString(pattern, CultureInfo.InvariantCulture);
        public string Format(Java.Util.Date date) => Format(date.Time);

        public Java.Util.Date Parse(string source)
        {
            if (!DateTime.TryParseExact(source, pattern, CultureInfo.InvariantCulture, DateTimeStyles.AssumeLocal, out var local))
                throw new ParseException("Unparseable date: \"" + source + "\"", 0);
            return new Java.Util.Date(new DateTimeOffset(local).ToUnixTimeMilliseconds());
        }
    }
}
