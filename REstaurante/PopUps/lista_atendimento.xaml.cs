/*
 * Popup that lists the table numbers from mesas_abertas_fechada whose status is not 'A' for one
 * waiter code; the parameterless constructor leaves the list as XAML defines it. The close handler
 * dismisses every open popup.
 */
using Rg.Plugins.Popup.Pages;
using System;
using System.Globalization;
using System.Linq;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;
using Rg.Plugins.Popup.Extensions;

namespace REstaurante.PopUps
{
	[XamlCompilation(XamlCompilationOptions.Compile)]
	public partial class lista_atendimento : PopupPage
	{
		public lista_atendimento()
		{
			InitializeComponent();
		}
        public lista_atendimento(string codigo_usuario)
        {
            InitializeComponent();

            lista_atende.ItemsSource = null;
            long garcon;
            // A code that isn't a plain integer leaves the list empty and skips the query, so only
            // parsed digits reach the SQL text.
            if (!long.TryParse(codigo_usuario, NumberStyles.Integer, CultureInfo.InvariantCulture, out garcon))
                return;
            // Result blocks the constructor until the query finishes.
            System.Data.DataTable tabela1 = conexao_postgres.consulta("select nr_mesa from mesas_abertas_fechada where status <> 'A' and garcon = "+ garcon.ToString(CultureInfo.InvariantCulture)).Result;

            // Each DataRow becomes one list item.
            lista_atende.ItemsSource = tabela1.Select().ToList();
            
        }

        private void Fechar(object sender, EventArgs e)
        {
            // The pop is started but not awaited.
            Navigation.PopAllPopupAsync(true);
        }
    }
}
