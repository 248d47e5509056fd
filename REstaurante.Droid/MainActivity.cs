/*
 * Android launcher activity that sets up Xamarin.Essentials, the popup plugin and Xamarin.Forms
 * before loading the shared App, and passes permission results on to Essentials.
 */
using Android.App;
using Android.Content.PM;
using Android.Runtime;
using Android.OS;

using Xamarin.Forms;
using Xamarin.Essentials;
using Rg.Plugins.Popup;

namespace REstaurante.Droid
{
    /// <summary>
    /// These configuration changes are handled in place, so rotation or a theme switch does not
    /// recreate the activity and reload App.
    /// </summary>
    [Activity(Label = "REstaurante", Theme = "@style/MainTheme", MainLauncher = true, ConfigurationChanges = ConfigChanges.ScreenSize | ConfigChanges.Orientation | ConfigChanges.UiMode | ConfigChanges.ScreenLayout | ConfigChanges.SmallestScreenSize )]
    public class MainActivity : global::Xamarin.Forms.Platform.Android.FormsAppCompatActivity
    {
        protected override void OnCreate(Bundle savedInstanceState)
        {
            base.OnCreate(savedInstanceState);
            Platform.Init(this, savedInstanceState);          
            Popup.Init(this);
            global::Xamarin.Forms.Forms.Init(this, savedInstanceState);
            // Runs last because App is built on an initialised Forms.
            LoadApplication(new App());
        }
        public override void OnRequestPermissionsResult(int requestCode, string[] permissions, [GeneratedEnum] Android.Content.PM.Permission[] grantResults)
        {
            Xamarin.Essentials.Platform.OnRequestPermissionsResult(requestCode, permissions, grantResults);
            base.OnRequestPermissionsResult(requestCode, permissions, grantResults);
        }
    }
}
