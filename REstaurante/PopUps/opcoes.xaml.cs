/*
 * Popup page whose handlers stack one of three popups (conf_ip, conf_base, conf_impressora) over
 * itself with animation, or close every open popup at once.
 */
using System;
using Rg.Plugins.Popup.Pages;
using Rg.Plugins.Popup.Extensions;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace REstaurante.PopUps
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class opcoes : PopupPage
    {
        public opcoes()
        {
            InitializeComponent();
        }

        private void Fechar (object sender, EventArgs e)
        {
            // Clears the whole popup stack, not just this page, so a popup pushed from here closes
            // as well.
            Navigation.PopAllPopupAsync(true);
        }

        private void novoIP (object sender, EventArgs e)
        {
            Navigation.PushPopupAsync(new conf_ip(), true);
        }

        private void novaBD(object sender, EventArgs e)
        {
            Navigation.PushPopupAsync(new conf_base(), true);
        }

        private void ximpressora_Clicked(object sender, EventArgs e)
        {
            Navigation.PushPopupAsync(new conf_impressora(), true);
        }
    }
}
