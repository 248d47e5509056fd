/*
 * Lets the user pick a Bluetooth printer from the device names returned by the platform's
 * IBlueToothService, and loads that list as soon as the popup is built. Confirming saves the
 * chosen name to the file path held by a login instance, then closes all popups only if a database
 * connection opens.
 */
using System;
using System.Collections.Generic;
using System.Threading.Tasks;
using Rg.Plugins.Popup.Extensions;
using Rg.Plugins.Popup.Pages;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace REstaurante.PopUps
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class conf_impressora : PopupPage
    {
        /// <summary>
        /// Used here only for its txt_impressora file path.
        /// </summary>
        login log = new login();
        public conf_impressora()
        {
            InitializeComponent();
            getDeviceList();
        }
        
        void getDeviceList()
        {
            var xlist = Xamarin.Forms.DependencyService.Get<IBlueToothService>().GetDeviceList();
            // A null list leaves the picker empty without any alert; only an empty list warns the
            // user.
            if (xlist == null)
            {
                return;
            }
            else
            if(xlist.Count == 0)
            {
                
                /* Alerta */
                DisplayAlert("Alert", "Nenhuma impressora bluetooth detectada.", "Ok");
            }
            else
            {
                xpicker.ItemsSource = new List<string>(xlist);
            }
        }

        private void Fechar(object sender, EventArgs e)
        {
            Navigation.PopAllPopupAsync(true);
        }

        private void Confirmar(object sender, EventArgs e)
        {
            // With nothing selected, confirming does nothing.
            if (xpicker.SelectedIndex >= 0)
            {
                System.IO.File.WriteAllText(log.txt_impressora, xpicker.SelectedItem.ToString());
                Task.Delay(200);

                try
                {
                    // Opens and immediately closes a connection as a reachability check; if it
                    // throws, the error is shown and the popup stays open, though the printer
                    // choice is already saved.
                    conexao_postgres.bancoDbOpen().Close();
                    Navigation.PopAllPopupAsync(false);
                }
                catch(Exception up)
                {
                    DisplayAlert("Erro", up.Message, "Ok");
                }
                
            }
        }
    }
}
