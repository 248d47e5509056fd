/*
 * Loads and shows today's finished sales for one seller, with their gross, surcharge and net
 * totals. The constructor taking a seller code fills the date, sizes the list from the main page
 * width and starts the load. The load runs two background queries in turn, the seller's name and
 * then the sales, and hands each result to the UI on the main thread.
 */
using System;
using System.Data;
using System.Linq;
using System.Threading.Tasks;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace REstaurante.PaginaGuias
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class vizualizacao_acrescimo : ContentPage
	{
		/// <summary>
		/// Loads no data.
		/// </summary>
		public vizualizacao_acrescimo ()
		{
			InitializeComponent ();
		}

        public vizualizacao_acrescimo(int codigo_vendedor)
        {
            InitializeComponent();
            xdata.Text = DateTime.Today.ToShortDateString();
            carregaListView(codigo_vendedor);
            // With a 400-wide main page the list is 220 high and its bottom margin is -55.
            double altura = Application.Current.MainPage.Width * 0.55;
            xlist.HeightRequest = altura;
            xlist.Margin = new Thickness(20, -20, 20, (altura * 0.25) * -1);



        }

        /// <summary>
        /// Being async void, the constructor does not wait for it, so labels fill in later.
        /// </summary>
        private async void carregaListView(int codigo_vendedor)
        {
            await Task.Run(() =>
            {
                // Blocking on Result stalls only the background thread.
                string nome_vendedor = conexao_postgres.retornar_string("select nome from usuarios where usuario =" + codigo_vendedor).Result;

                // invokando thread principal
                Device.BeginInvokeOnMainThread(() =>
                {
                    xvendedor.Text = nome_vendedor;
                });
            });



            await Task.Run(() =>
            {

                DataTable consulta = conexao_postgres.consulta("select venda, vr_bruto, vr_outras_dispesas,  vr_liquido from vendas where garcon = '" + codigo_vendedor +"' and status_venda = 'F' and data = current_date").Result;

                double valor_bruto = 0, acrescimo = 0, valor_liquido = 0;

                foreach(DataRow row in consulta.Rows)
                {
                    // Columns are read by position: 1 gross, 2 other charges, 3 net. With no rows
                    // all totals stay zero.
                    valor_bruto += Convert.ToDouble(row.ItemArray[1]);
                    acrescimo += Convert.ToDouble(row.ItemArray[2]);
                    valor_liquido += Convert.ToDouble(row.ItemArray[3]);
                }


                // invokando thread principal
                Device.BeginInvokeOnMainThread(() =>
                {
                    xlist.ItemsSource = null;
                    xlist.ItemsSource = consulta.Select().ToList();
                    // C2 uses the current culture's currency with two decimals.
                    xvr_bruto.Text = valor_bruto.ToString("C2");
                    xacrescimo.Text = acrescimo.ToString("C2");
                    xvr_liquido.Text = valor_liquido.ToString("C2");
                });


            });
        }


    }
}
