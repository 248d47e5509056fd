/*
 * Popup page with no behaviour in code; everything it shows comes from its compiled XAML.
 */
using Rg.Plugins.Popup.Pages;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace REstaurante.PopUps
{
	[XamlCompilation(XamlCompilationOptions.Compile)]
	public partial class loading : PopupPage
	{
		public loading ()
		{
			InitializeComponent ();
		}
	}
}
