/*
 * Popup that writes the entered text to the file path held by a login instance, then closes every
 * popup only if conexao_postgres.bancoDbOpen succeeds.
 */
using System;
using System.IO;
using System.Threading.Tasks;
using Rg.Plugins.Popup.Extensions;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace REstaurante.PopUps
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class conf_ip : Rg.Plugins.Popup.Pages.PopupPage
    {
        login log = new login();
        public conf_ip()
        {
            InitializeComponent();
        }
        void Confirmar(object sender, EventArgs e)
        {
            File.WriteAllText(log.file,xIP.Text);
            Task.Delay(200);
         try
            {
                // The connection is closed right away and serves only as a check; any exception
                // keeps the popup open and shows its message.
                conexao_postgres.bancoDbOpen().Close();
                Navigation.PopAllPopupAsync(false);
            }catch(Exception em)
            {
                DisplayAlert("Erro", em.Message, "Ok");
            }
        }
        void Fechar(object sender, EventArgs e)
        {
            Navigation.PopAllPopupAsync(true);
        }
    }
}
