using Rg.Plugins.Popup.Extensions;
using System;
using System.Data;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace REstaurante.PopUps
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class adicionar_produto : Rg.Plugins.Popup.Pages.PopupPage
    {
        // Variavel para armazenar dados dos produtos 
        // vindo da lista de produtos realizar o compramento com o servidor gera o valor inicial do produto
        double valor_prod;
        string num_mesa, num_venda, cod_prod;
        string cod_grade;
        string user;
        int cod_dep;
        public Editor edt = new Editor();

        public adicionar_produto()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Metodo Construtor para popular e recuperar dados para os campos
        /// com os valores referente ao produto o qual foi escolhido na lista de produtos
        /// </summary>
        /// <param name="cod"></param>
        /// <param name="mesa"></param>
        /// <param name="venda"></param>
        /// <param name="cod_user"></param>
        public adicionar_produto(string cod, string mesa, string venda, string cod_user)
        {
            InitializeComponent();
            valor_prod = 0;
            num_mesa = mesa;
            num_venda = venda;
            cod_prod = cod;
            user = cod_user;

            // Single quotes are doubled because the code is put inside a quoted SQL literal, and a
            // null code becomes an empty one.
            string cod_sql = (cod ?? "").Replace("'", "''");

            //Recupera o codigo do produto do banco local para que posso passar como parametro
            //para a busca das grades do mesmo produto
            foreach (System.Data.DataRow row in conexao_postgres.consulta("select * from produtos where codigo = '" + cod_sql + "'").Result.Rows)
            {
                xnome_produto.Text = row["descricao"].ToString();
                xobs.Text = row["obs_prod"].ToString();
                // Convert.ToInt16 throws if the department is not a number within Int16 range.
                cod_dep = Convert.ToInt16(row["departamento"].ToString());
            }

            // When several rows match, the last one sets the row code and price; with none,
            // valor_prod stays 0 and xvalor stays empty.
            foreach (System.Data.DataRow row in conexao_postgres.consulta("select * from grade_produtos where cod_produto = '" + cod_sql + "'").Result.Rows)
            {
                cod_grade = row["codigo"].ToString();
                valor_prod = Convert.ToDouble(row["vr_vista"]);
                xvalor.Text = Convert.ToDouble(row["vr_vista"]).ToString("N2");
            }
        }

        /// <summary>
        /// Metodo responsavel por fechar o pop-up retornando ao pedido de venda
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Fechar(object sender, EventArgs e)
        {
            Navigation.PopAllPopupAsync(true);
        }

        /// <summary>
        /// Caso haja a mudança na quantidade o sistema calcula o valor multiplicando
        /// em relação a quantidade
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void xquantidade_TextChanged(object sender, TextChangedEventArgs e)
        {
            if (string.IsNullOrEmpty(xquantidade.Text))
                xvalor.Text = (valor_prod * 0).ToString("N2");
            else
                xvalor.Text = (valor_prod * (double.TryParse(xquantidade.Text, out double quantidade) ? quantidade : 0)).ToString("N2");
        }

        /// <summary>
        /// Metodo utilizado para inserir o produto na venda
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private async void InserirProduto(object sender, EventArgs e)
        {
            // A quantity that is not a number, such as a lone "-", is not sent; an empty one counts as 1.
            if (!string.IsNullOrEmpty(xquantidade.Text) && !double.TryParse(xquantidade.Text, out _))
            {
                DisplayAlert("Aviso", "Quantidade inválida.", "Ok");
                return;
            }

            // The quantity goes out as the raw entry text, and the total as the already formatted
            // text of xvalor.
            var itens = new Lista_Itens
            {
                cod_departamento = cod_dep,
                cod_grade = cod_grade,
                cod_produto = cod_prod,
                descrição = xnome_produto.Text,
                observacao = edt.Text,
                quantidade = xquantidade.Text,
                valor = valor_prod.ToString("N2"),
                total = xvalor.Text
            };

            // The item is sent first, then the Venda notice, then the popup closes.
            MessagingCenter.Send<Lista_Itens>(itens, "Itens");
            try
            {
                //Fecha o pop-up a retorna para o ultimo afim de atualizar a gridview
                MessagingCenter.Send(new Messagem() { Titulo = "0", Valor = "Item adicionado ao pedido.", }, "Venda");
                Navigation.PopAllPopupAsync(true);
            }
            catch (Exception) { }
        }

        /// <summary>
        /// Metodo utilizado para habilitar o campo de observação ao marcar o checkbox
        /// e inserir a observação na venda
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void xcheck_CheckedChanged(object sender, CheckedChangedEventArgs e)
        {
            if (xcheck.IsChecked)
            {
                // edt is replaced so InserirProduto reads the editor that is on screen.
                edt = new Editor()
                {
                    HeightRequest = 100,
                    Placeholder = "Adicione sua observação aqui",
                    AutoSize = EditorAutoSizeOption.TextChanges,
                    MaxLength = 500,
                    BackgroundColor = Color.FromHex("#f5f9fa"),
                };

                edt.ClassId = "xedt";
                // The note editor takes rows 3 and 4, so the checkbox, its label and the button
                // move to row 5.
                xgrid.Children.Add(edt, 0, 3);

                Grid.SetColumnSpan(edt, 5);
                Grid.SetRowSpan(edt, 2);

                xgrid.Children.Add(btn_add, 3, 5);

                xgrid.Children.Add(xcheck, 0, 5);
                xgrid.Children.Add(lbl_obs, 1, 5);

                Grid.SetColumnSpan(btn_add, 2);
                btn_add.Focus();
            }
            else
            {
                // The editor is expected at index 8, the first child added after the eight
                // declared in the XAML grid, so the declared children must stay at eight for this
                // removal to hit it.
                xgrid.Children.RemoveAt(8);
                // edt gets a new empty editor, so the discarded note is not sent.
                edt = new Editor();
                xgrid.Children.Add(btn_add, 3, 3);
                Grid.SetColumnSpan(btn_add, 2);
                xgrid.Children.Add(xcheck, 0, 3);
                xgrid.Children.Add(lbl_obs, 1, 3);
            }
        }
    }
}
