/*
 * Popup that writes the typed text to the file path held by a login instance, then checks a
 * connection through conexao_postgres before closing.
 */
using System;
using System.IO;
using System.Threading.Tasks;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;
using Rg.Plugins.Popup.Extensions;

namespace REstaurante.PopUps
{
	[XamlCompilation(XamlCompilationOptions.Compile)]
	public partial class conf_base
	{

		login log = new login();

		public conf_base()
		{
			InitializeComponent();
		}

		void Fechar(object sender, EventArgs e)
		{
			this.Navigation.PopAllPopupAsync(true);
		}

		void Confirmar(object sender, EventArgs e)
		{
			File.WriteAllText(log.txt_base, xbase.Text);
			Task.Delay(200);
			try
			{
				// The connection is opened only to test it; any exception shows its message and
				// keeps the popups open.
				conexao_postgres.bancoDbOpen().Close();
				this.Navigation.PopAllPopupAsync(false);
			}
			catch(Exception v)
			{
				DisplayAlert("Erro", v.Message, "Ok");
            }
			
			
		}
	}
}
