// Stand-in for Android.Widget (TextView, Button, ListView, BaseAdapter, Toast), used because Android
// can't run here. A ListView lays out one row view from its adapter for each item when the adapter
// is set; the host long-presses a row through PerformItemLongClick. Toasts are written to Phone.Screen.
using System;
using Android.Content;
using Android.Views;
using AndroidStandIn;

namespace Android.Widget
{
    public class TextView : View
    {
        public string Text { get; set; } = "";
    }

    public class Button : TextView
    {
        public event EventHandler Click;

        public bool PerformClick()
        {
            Click?.Invoke(this, EventArgs.Empty);
            return Click != null;
        }
    }

    public abstract class BaseAdapter
    {
        public abstract int Count { get; }
        public abstract long GetItemId(int position);
        public abstract View GetView(int position, View convertView, ViewGroup parent);
    }

    public abstract class BaseAdapter<T> : BaseAdapter
    {
        public abstract T this[int position] { get; }
    }

    public class AdapterView : ViewGroup
    {
        public class ItemLongClickEventArgs : EventArgs
        {
            public ItemLongClickEventArgs(int position) { Position = position; }

            public int Position { get; }
        }
    }

    public class ListView : AdapterView
    {
        BaseAdapter adapter;

        public event EventHandler<ItemLongClickEventArgs> ItemLongClick;

        public BaseAdapter Adapter
        {
            get => adapter;
            set
            {
                adapter = value;
                RemoveAllViews();
                for (int i = 0; adapter != null && i < adapter.Count; i++)
                    AddView(adapter.GetView(i, null, this));
            }
        }

        /// <summary>A long press on the row at the position; there must be such a row on screen.</summary>
        public void PerformItemLongClick(int position)
        {
            if (GetChildAt(position) == null)
                throw new ArgumentOutOfRangeException(nameof(position), "no row " + position + " on screen");
            ItemLongClick?.Invoke(this, new ItemLongClickEventArgs(position));
        }
    }

    public enum ToastLength { Short, Long }

    public class Toast
    {
        readonly string text;

        Toast(string text) { this.text = text; }

        public static Toast MakeText(Context context, string text, ToastLength duration) => new Toast(text);
        public void Show() => Phone.Screen.WriteLine("[Toast] " + text);
    }
}
