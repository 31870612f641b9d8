/*
 * Backs a ListView with a caller's list of StatusItem. Count and the indexer read that list
 * directly, a row's id is its position, and GetView fills the two text views of a row.
 */
using System.Collections.Generic;
using Android.App;
using Android.Views;
using Android.Widget;

namespace GpsTracker.AndroidHelper
{
    /// <summary>
    /// Shows each StatusItem as one row of the StatusListView layout: LeftItem in txtLeftItem and
    /// RightItem in txtRightItem.
    /// </summary>
    public class StatusAdapter : BaseAdapter<StatusItem>
    {
        private readonly Activity _context;
        /// <summary>
        /// Held by reference, not copied, so the adapter sees later changes the caller makes to the
        /// list.
        /// </summary>
        private readonly List<StatusItem> _items;

        public StatusAdapter(Activity context, List<StatusItem> items)
        {
            _context = context;
            _items = items;
        }

        public override StatusItem this[int position]
        {
            get { return _items[position]; }
        }

        public override int Count
        {
            get { return _items.Count; }
        }

        public override long GetItemId(int position)
        {
            return position;
        }

        public override View GetView(int position, View convertView, ViewGroup parent)
        {
            // A recycled convertView is reused and StatusListView is inflated only when none is
            // given; both texts are overwritten, so a reused row shows nothing stale.
            View view = convertView ?? _context.LayoutInflater.Inflate(Resource.Layout.StatusListView, parent, false);
            view.FindViewById<TextView>(Resource.Id.txtLeftItem).Text = _items[position].LeftItem;
            view.FindViewById<TextView>(Resource.Id.txtRightItem).Text = _items[position].RightItem;
            return view;
        }
    }
}
