// Stand-in for Android.OS (Bundle, IParcelable) and Android.Runtime, used because Android can't run
// here. A Bundle kept across a rotation stays in the same process, so it holds the objects themselves.
using System.Collections.Generic;

namespace Android.OS
{
    public interface IParcelable { }

    public class Bundle
    {
        readonly Dictionary<string, object> values = new Dictionary<string, object>();

        public ICollection<string> KeySet() => values.Keys;
        public void PutBoolean(string key, bool value) => values[key] = value;
        public bool GetBoolean(string key) => values.TryGetValue(key, out var value) && value is bool b && b;
        public void PutParcelable(string key, IParcelable value) => values[key] = value;
        public IParcelable GetParcelable(string key) => values.TryGetValue(key, out var value) ? value as IParcelable : null;
        public void PutString(string key, string value) => values[key] = value;
        public string GetString(string key) => values.TryGetValue(key, out var value) ? value as string : null;
    }
}

namespace Android.Runtime
{
    public static class ResourceIdManager
    {
        /// <summary>Ids of library projects need no update here: there is only the app's Resource class.</summary>
        public static void UpdateIdValues() { }
    }
}
