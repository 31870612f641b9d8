// Stand-in for Android.App (Activity, AlertDialog, Dialog), used because Android can't run here.
using System;
using Android.Content;
using Android.OS;
using Android.Views;
using Android.Widget;
using AndroidStandIn;

namespace Android.App
{
    [AttributeUsage(AttributeTargets.Class)]
    public sealed class ActivityAttribute : Attribute
    {
        public string Label { get; set; }
        public bool MainLauncher { get; set; }
        public string Icon { get; set; }
    }

    /// <summary>The lifecycle methods are called by the host through Phone.</summary>
    public class Activity : Context
    {
        View content;

        public bool IsFinishing { get; private set; }
        public LayoutInflater LayoutInflater => new LayoutInflater(this);

        protected internal virtual void OnCreate(Bundle savedInstanceState) { }
        protected internal virtual void OnStart() { }
        protected internal virtual void OnResume() { }
        protected internal virtual void OnPause() { }
        protected internal virtual void OnStop() { }
        protected internal virtual void OnSaveInstanceState(Bundle outState) { }

        public void SetContentView(int layoutResID) => content = LayoutInflater.Inflate(layoutResID, null, false);
        public View FindViewById(int id) => content?.FindViewById(id);
        public T FindViewById<T>(int id) where T : View => (T)FindViewById(id);
        /// <summary>
        /// Only sets IsFinishing; Android then pauses, stops and destroys the activity, but here no
        /// lifecycle method runs.
        /// </summary>
        public void Finish() => IsFinishing = true;
    }

    public class Dialog
    {
        public virtual void Show() => Phone.Dialog = this;

        public void Dismiss()
        {
            if (Phone.Dialog == this)
                Phone.Dialog = null;
        }
    }

    /// <summary>Writes its title, message and buttons out when shown; the host presses a button through GetButton.</summary>
    public class AlertDialog : Dialog
    {
        string title, message;
        readonly Button positive = new Button(), negative = new Button();

        /// <summary>
        /// Gives the button even before Show; Android gives null until the dialog is shown.
        /// </summary>
        public Button GetButton(int whichButton) => whichButton == (int)DialogButtonType.Positive ? positive : whichButton == (int)DialogButtonType.Negative ? negative : null;

        public override void Show()
        {
            base.Show();
            Phone.Screen.WriteLine("[Dialog] " + title + ": " + message + " [" + positive.Text + "] [" + negative.Text + "]");
        }

        public class Builder
        {
            readonly AlertDialog dialog = new AlertDialog();

            public Builder(Context context) { }

            public Builder SetTitle(string title) { dialog.title = title; return this; }
            public Builder SetMessage(string message) { dialog.message = message; return this; }
            public Builder SetPositiveButton(string text, EventHandler<DialogClickEventArgs> handler) => SetButton(dialog.positive, text, handler);
            public Builder SetNegativeButton(string text, EventHandler<DialogClickEventArgs> handler) => SetButton(dialog.negative, text, handler);
            /// <summary>
            /// Returns the same dialog on every call; Android builds a new one each time.
            /// </summary>
            public AlertDialog Create() => dialog;

            Builder SetButton(Button button, string text, EventHandler<DialogClickEventArgs> handler)
            {
                button.Text = text;
                button.Click += (sender, e) =>
                {
                    handler(dialog, new DialogClickEventArgs());
                    dialog.Dismiss();
                };
                return this;
            }
        }
    }
}
