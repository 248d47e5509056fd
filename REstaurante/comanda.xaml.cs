/*
 * Shows the order for one table: the table-number constructor finds the table's open sale, waiter
 * name and totals, then lists that sale's items. Pull-to-refresh reloads the items for the sale
 * number the constructor stored.
 */
using System;
using System.Linq;
using System.Threading.Tasks;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace REstaurante
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class comanda : ContentPage
    {

        string num_venda = "";
        public comanda()
        {
            InitializeComponent();
        }
        public comanda(string mesa)
        {
            InitializeComponent();
            xmesa.Text = "MESA: " + mesa;
            // Non-numeric text becomes SQL NULL: "7" stays 7, but "A" gives "nr_mesa =NULL", which
            // matches no row.
            string nr_mesa = long.TryParse(mesa, out long numero) ? numero.ToString() : "NULL";
            // .Result blocks until each query finishes; if several rows match, the last row's
            // values remain.
            foreach (System.Data.DataRow row in conexao_postgres.consulta("select * from mesas_abertas_fechada where nr_mesa =" + nr_mesa).Result.Rows)
            {
                xvenda.Text = "VENDA: " + row["venda"].ToString();
                xvendedor.Text = conexao_postgres.retornar_string("select nome from usuarios where usuario =" + row["garcon"].ToString()).Result;
                // Kept for the refresh handler; with no matching row it keeps its initial value.
                num_venda = row["venda"].ToString();

            }

            System.Data.DataTable consulta = conexao_postgres.consulta("select * from vendas_itens where venda = '" + num_venda.Replace("'", "''") + "'").Result;

            xlist.ItemsSource = consulta.Select().ToList();

            xvalor.Text = "VALOR TOTAL: R$ " + conexao_postgres.retornar_valor("select valor from mesas_abertas_fechada where nr_mesa =" + nr_mesa).Result.ToString();
            // Adds the 10% service: a total of 50 shows as 55.
            xvalor10.Text = "VALOR COM 10%: R$ " + (conexao_postgres.retornar_valor("select valor from mesas_abertas_fechada where nr_mesa =" + nr_mesa).Result * 1.1).ToString();

        }

        private async void xrefresh_Refreshing(object sender, EventArgs e)
        {
            xrefresh.IsRefreshing = true;

            // Keeps the spinner visible for one second before reloading.
            await Task.Delay(1000);
            
            
            xlist.ItemsSource = null;

            System.Data.DataTable consulta = conexao_postgres.consulta("select * from vendas_itens where venda = '" + num_venda.Replace("'", "''") + "'").Result;

            xlist.ItemsSource = consulta.Select().ToList();

            
            xrefresh.IsRefreshing = false;
        }
    }
}
