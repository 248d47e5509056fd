/*
 * Lists all products ordered by description and, when one is tapped, opens a pop-up to add it,
 * passing along the table, sale and user values the page was built with. The constructor fills the
 * list once, and each item is a DataRow whose codigo column the tap handler reads.
 */
using System.Data;
using System.Linq;
using System.Net.Http;
using REstaurante.PopUps;
using Rg.Plugins.Popup.Extensions;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;


namespace REstaurante.PaginaGuias
{
    /// <summary>
    /// Codes and amounts are kept as text; only cod_departamento is numeric.
    /// </summary>
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public class itens
    {
        public string cod_produto { get; set; }
        public string descrição { get; set; }
        public string cod_grade { get; set; }
        public string quantidade { get; set; }
        public string valor { get; set; }
        public string total { get; set; }
        public int cod_departamento { get; set; }
        public string observacao { get; set; }
    }

    /// <summary>
    /// Aba de produtos da venda: tocar um produto abre o pop-up para adiciona-lo.
    /// </summary>
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class Produto : ContentPage
    {
        /// <summary>
        /// These values are only handed on to the pop-up on each tap.
        /// </summary>
        string num_mesa, num_venda, cod_user;

        public Produto(string mesa, string venda, string cod_user)
        {
            InitializeComponent();
            num_mesa = mesa;
            num_venda = venda;
            this.cod_user = cod_user;
            // Select() with no filter returns every row, so the column names queried here must
            // match the name read in xlist_ItemTapped.
            xlist.ItemsSource = conexao_postgres.consulta("select codigo, descricao from produtos order by descricao").Result.Select().ToList();
        }

        private void xlist_ItemTapped(object sender, ItemTappedEventArgs e)
        {
            // The cast holds because every item comes from the DataRow list set in the
            // constructor.
            Navigation.PushPopupAsync(new adicionar_produto(((DataRow)e.Item)["codigo"].ToString(), num_mesa, num_venda, cod_user));
        }
    }
}
