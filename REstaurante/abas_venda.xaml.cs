/*
 * Shows one table's sale as two tabs, products and order, for the sale number read from
 * mesas_abertas_fechada at construction. While shown, it listens on the MessagingCenter for
 * "Itens", turning each Lista_Itens into a sale line, and for "Venda", shown as an alert; leaving
 * the page stops both. A saved line then refreshes the table total and, when a printer name is
 * saved, is printed through IBlueToothService.
 */
using System;
using System.IO;
using Rg.Plugins.Popup.Extensions;
using REstaurante.PaginaGuias;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace REstaurante
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class abas_venda : TabbedPage
    {
        string num_mesa, num_venda;

        /// <summary>
        /// Abas da venda da mesa: produtos e comanda. A venda vem de mesas_abertas_fechada.
        /// </summary>
        public abas_venda(string mesa, string cod_user)
        {
            InitializeComponent();
            num_mesa = mesa;
            // With no row for the table, num_venda is the empty string, which Convert.ToInt32 in
            // InserirItem does not accept.
            num_venda = conexao_postgres.retornar_string("select venda from mesas_abertas_fechada where nr_mesa = $1", Convert.ToInt32(mesa)).Result;

            Children.Add(new Produto(mesa, num_venda, cod_user) { Title = "PRODUTOS" });
            Children.Add(new comanda(mesa) { Title = "COMANDA" });

            Navigation.PopAllPopupAsync(true);
        }

        protected override void OnAppearing()
        {
            base.OnAppearing();
            MessagingCenter.Subscribe<Lista_Itens>(this, "Itens", InserirItem);
            MessagingCenter.Subscribe<Messagem>(this, "Venda", (Messagem message) => DisplayAlert("Aviso", message.Valor, "Ok"));
        }

        protected override void OnDisappearing()
        {
            MessagingCenter.Unsubscribe<Lista_Itens>(this, "Itens");
            MessagingCenter.Unsubscribe<Messagem>(this, "Venda");
            base.OnDisappearing();
        }

        /// <summary>
        /// Grava o item na venda, atualiza o total da mesa e imprime o item na impressora escolhida.
        /// </summary>
        private async void InserirItem(Lista_Itens item)
        {
            Vendas_ venda = new Vendas_(1)
            {
                cod_venda = Convert.ToInt32(num_venda),
                cod_produto = item.cod_produto,
                cod_grade = item.cod_grade,
                quantidade_ = Convert.ToDouble(String.IsNullOrEmpty(item.quantidade) ? "1" : item.quantidade),
                cod_departamento = item.cod_departamento,
                observacao = item.observacao
            };

            string ret = await venda.venda(venda);
            // Any text other than this exact success message is shown and ends the method before
            // the total or the print.
            if (ret != "Enviado com Sucesso!")
            {
                DisplayAlert("Aviso", ret, "Ok");
                return;
            }

            await conexao_postgres.excutar_script("update mesas_abertas_fechada set valor = (select sum(total) from vendas_itens where venda = $1) where nr_mesa = $2", venda.cod_venda, Convert.ToInt32(num_mesa));

            string impressora = File.ReadAllText(conexao_postgres.l.txt_impressora);
            if (!string.IsNullOrEmpty(impressora))
            {
                // The printed quantity is the raw text, so an item saved with quantity 1 from an
                // empty field prints "QTD: " with nothing after it.
                await DependencyService.Get<IBlueToothService>().Print(impressora, "MESA: " + num_mesa + "\n" + item.descrição + "\nQTD: " + item.quantidade + "\n" + item.observacao + "\n");
            }
        }
    }
}
