// Stand-in for Android.Views (View, ViewGroup, LayoutInflater), used because Android can't run here.
// LayoutInflater builds the views from the app's layout files copied to the output folder
// (Resources/layout/NAME.axml), finding NAME and the ids through the app's generated Resource class,
// so that a missing layout or id fails as it does on a phone.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Xml;
using System.Xml.Linq;
using Android.Content;
using Android.Content.Res;
using Android.Widget;

namespace Android.Views
{
    /// <summary>
    /// Views here carry only an id, an enabled flag and text, and the inflater reads only the id,
    /// enabled and text attributes. Any tag it does not list throws InflateException, where Android
    /// inflates any View class.
    /// </summary>
    public class View
    {
        public int Id { get; set; }
        public bool Enabled { get; set; } = true;

        public virtual View FindViewById(int id) => Id == id ? this : null;
        public T FindViewById<T>(int id) where T : View => (T)FindViewById(id);
    }

    public class ViewGroup : View
    {
        readonly List<View> children = new List<View>();

        public int ChildCount => children.Count;
        public View GetChildAt(int index) => index >= 0 && index < children.Count ? children[index] : null;
        /// <summary>
        /// Android throws when the child already has a parent. This stub adds it anyway.
        /// </summary>
        public void AddView(View child) => children.Add(child);
        public void RemoveAllViews() => children.Clear();

        public override View FindViewById(int id) => Id == id ? this : children.Select(c => c.FindViewById(id)).FirstOrDefault(v => v != null);
    }

    public class InflateException : Exception
    {
        public InflateException(string message) : base(message) { }
    }

    public class LayoutInflater
    {
        static readonly XNamespace android = "http://schemas.android.com/apk/res/android";
        readonly Context context;

        internal LayoutInflater(Context context) { this.context = context; }

        public View Inflate(int resource, ViewGroup root, bool attachToRoot)
        {
            var resourceClass = context.GetType().Assembly.GetTypes().First(t => t.Name == "Resource" && t.GetNestedType("Layout") != null);
            var name = resourceClass.GetNestedType("Layout").GetFields().FirstOrDefault(f => f.IsLiteral && (int)f.GetRawConstantValue() == resource)?.Name;
            var path = Path.Combine(AppContext.BaseDirectory, "Resources", "layout", name + ".axml");
            if (name == null || !File.Exists(path))
                throw new Resources.NotFoundException("Resource ID #0x" + resource.ToString("x"));
            var view = Build(XDocument.Load(path, LoadOptions.SetLineInfo).Root, resourceClass.GetNestedType("Id"), name);
            // When root is given but attachToRoot is false, root is ignored here. Android still
            // uses it for the view's layout parameters.
            if (root != null && attachToRoot)
            {
                root.AddView(view);
                return root;
            }
            return view;
        }

        static View Build(XElement element, Type ids, string layout)
        {
            var where = "layout/" + layout + " line #" + ((IXmlLineInfo)element).LineNumber + ": ";
            View view;
            switch (element.Name.LocalName)
            {
                case "LinearLayout": case "RelativeLayout": case "FrameLayout": view = new ViewGroup(); break;
                case "TextView": view = new TextView(); break;
                case "Button": view = new Button(); break;
                case "ListView": view = new ListView(); break;
                default: throw new InflateException(where + "Error inflating class " + element.Name.LocalName);
            }
            var id = (string)element.Attribute(android + "id");
            if (id != null)
            {
                var field = ids.GetField(id.Substring(id.IndexOf('/') + 1), BindingFlags.Public | BindingFlags.Static);
                if (field == null)
                    throw new InflateException(where + "no id " + id + " in the Resource class");
                view.Id = (int)field.GetRawConstantValue();
            }
            view.Enabled = (string)element.Attribute(android + "enabled") != "false";
            if (view is TextView text)
                text.Text = (string)element.Attribute(android + "text") ?? "";
            if (view is ViewGroup group && !(view is AdapterView))
                foreach (var child in element.Elements())
                    group.AddView(Build(child, ids, layout));
            return view;
        }
    }
}
