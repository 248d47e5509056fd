/*
 * Main table screen for a waiter. It checks the database on load, shows the waiter's name and the
 * date, and lets the user open a table by number, swap tables, view extras or the service list,
 * and log off. Both constructors test the connection first. On failure they show the server and
 * database read from the login files, plus the device IP. Opening a free table inserts a new sale
 * and marks the table occupied before the sale tabs open. The waiter code is kept in cod_user and
 * passed to the sale, extras and service-list screens.
 */
using REstaurante.PopUps;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading.Tasks;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;
using Rg.Plugins.Popup.Extensions;
using REstaurante.PaginaGuias;
using System.IO;
using System.Windows.Input;
using Newtonsoft.Json;
using System.Net;

namespace REstaurante
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class paginaInicial : ContentPage
    {
        /// <summary>
        /// Waiter code as text. It is later converted with Convert.ToInt32 and Convert.ToInt16, so
        /// it must hold a number.
        /// </summary>
        private string cod_user;
        /// <summary>
        /// Only used to reach the paths of the files holding the server and database names for the
        /// error alert.
        /// </summary>
        login l = new login();
        public paginaInicial()
        {
            InitializeComponent();


            // Long date in the current culture, upper-cased for the header.
            xdata.Text = DateTime.Now.ToLongDateString().ToUpper();
            try
            {
                // Opening and closing a connection only tests that the database is reachable; a
                // failure jumps to the alert below.
                conexao_postgres.bancoDbOpen().Close();
                try
                {
                    // Closes any popups left open before this page, such as a loading popup.
                    // Errors from popping are ignored.
                    Navigation.PopAllPopupAsync(true);
                }
                catch (Exception e)
                {
                }

            }
            catch (Exception e)
            {
                // Reads both login files again to show what the app tried to connect to.
                DisplayAlert("Erro", e.Message + "\nServer = " + File.ReadAllText(l.file) + "\nDatabase = " + File.ReadAllText(l.txt_base) + "\nSeu IP: " + Ret_ip(), "Ok");
            }

        }
        public string Ret_ip()
        {
            // Takes the last address the host resolves to, which may be IPv4 or IPv6 depending on
            // the device.
            return Dns.GetHostEntry(Dns.GetHostName()).AddressList.Last().ToString();
        }

        /// <summary>
        /// Constructor used after login. n_vendedor must not be null because it is upper-cased
        /// below.
        /// </summary>
        public paginaInicial(string n_vendedor, string n_user)
        {

            InitializeComponent();
            xdata.Text = DateTime.Now.ToLongDateString().ToUpper();
            try
            {
                conexao_postgres.bancoDbOpen().Close();

            }
            catch (Exception e)
            {
                DisplayAlert("Erro", e.Message + "\nServer = " + File.ReadAllText(l.file) + "\nDatabase = " + File.ReadAllText(l.txt_base) + "\nSeu IP: " + Ret_ip(), "Ok");


                // Clears the same session keys as logoff so the next start asks for a login again.
                Application.Current.Properties.Remove("User");
                Application.Current.Properties.Remove("Nome");
                Application.Current.Properties.Remove("IDjson");
                Navigation.PushModalAsync(new login("lesgou"));
            }



            // These run even when the connection test failed and the login modal was pushed.
            xusuario.Text = n_vendedor.ToUpper();
            cod_user = n_user;
            try
            {
                Navigation.PopAllPopupAsync(true);
            }
            catch (Exception e)
            {
                DisplayAlert("Aviso", e.Message, "Ok");
            }

        }
        /// <summary>
        /// Builds a two-column grid of table buttons, one database status query per table.
        /// </summary>
        private void carrega_mesa_parcial() //função para criar os butoes da tela de mesas abertas das mesas
        {
            int cont_mesas = conexao_postgres.retornar_count("select count(*) from mesas_abertas_fechada").Result;//loop para criar os butoes
            int gridNumber = 0;
            xgrid.Children.Clear();

            for (int i = 0; i < cont_mesas; i++)
            {
                gridNumber = 0;
                for (int j = 0; j < 2; j++)
                {
                    // Row i, column j holds table i*2+j+1. With 5 tables, row 0 gets 1 and 2, row
                    // 1 gets 3 and 4, row 2 gets 5; numbers above 5 are skipped.
                    gridNumber = (i * 2) + j + 1;
                    if (gridNumber <= cont_mesas)
                    {
                        // Status "A" gets prato6.png; any other status gets prato7.png.
                        if (conexao_postgres.retornar_string("select status from mesas_abertas_fechada where nr_mesa =" + Convert.ToString(gridNumber)).Result == "A")
                        {
                            Button butonfechado = new Button { AutomationId = gridNumber.ToString(), Text = Convert.ToString(gridNumber), ImageSource = "prato6.png", WidthRequest = 180, HeightRequest = 180, HorizontalOptions = LayoutOptions.CenterAndExpand, ContentLayout = new Button.ButtonContentLayout(Button.ButtonContentLayout.ImagePosition.Top, 0), FontSize = 22, FontAttributes = FontAttributes.Bold, BackgroundColor = Color.Transparent, TextColor = Color.Black, Margin = new Thickness(0, 20, 0, 0) };

                            xgrid.Children.Add(butonfechado, j, i);
                        }
                        else
                        {
                            Button butonaberto = new Button { AutomationId = gridNumber.ToString(), Text = Convert.ToString(gridNumber), ImageSource = "prato7.png", WidthRequest = 180, HeightRequest = 180, HorizontalOptions = LayoutOptions.CenterAndExpand, ContentLayout = new Button.ButtonContentLayout(Button.ButtonContentLayout.ImagePosition.Top, 0), FontSize = 22, FontAttributes = FontAttributes.Bold, BackgroundColor = Color.Transparent, TextColor = Color.Black, Margin = new Thickness(0, 20, 0, 0) };

                            xgrid.Children.Add(butonaberto, j, i);
                        }

                    }

                }



            }
        }
        private async void btn_verde2vermelho(string id)
        {
            await Task.Run(async () =>
            {

            });




        }
        private async void xbtn_Clicked(object sender, EventArgs e)
        {
            bool entrar = false;


            try
            {
                int nr_mesa = Convert.ToInt32(xnmesa.Text);
                // Tables are taken to be numbered 1 up to the row count. A non-numeric entry
                // throws FormatException and lands in the catch below.
                if (conexao_postgres.retornar_count("select count(*) from mesas_abertas_fechada").Result >= nr_mesa) //testo para ver se o numero da mesa esta acima do limite
                {
                    var status = conexao_postgres.retornar_string("select status from mesas_abertas_fechada where nr_mesa = " + nr_mesa.ToString()).Result;//verifico se a mesa esta fechada

                    if (status == "A") //comparo se o retorno da string e igual a A 
                    {
                        await Navigation.PushPopupAsync(new loading());
                        // O numero (maior venda + 1) e lido e gravado num so comando, com vendas travada ate o commit,
                        // para que dois garcons nao gravem o mesmo numero; um erro cai no catch e a venda nao abre
                        string cod_venda = conexao_postgres.retornar_string("begin; lock table vendas in share row exclusive mode; insert into vendas(cod_empresa,cod_destinatario,venda,cod_vendedor,garcon,data,data_hora) select 1,1,coalesce(max(cast(venda as integer)),0)+1," + Convert.ToInt32(cod_user) + "," + Convert.ToInt32(cod_user) + ",now(),current_time from vendas returning venda; commit").Result;// insiro os itens na tabela venda para liberar o id e numero de venda
                        await Task.Delay(300);
                        // Marks the table occupied with status 'O' and links it to the new sale
                        // and this waiter. A non-empty result is an error message.
                        string insert_mesa = conexao_postgres.excutar_script("update mesas_abertas_fechada set status = 'O', venda = '" + cod_venda + "', garcon = " + cod_user + " where nr_mesa = " + nr_mesa.ToString() + "").Result;
                        await Task.Delay(100);
                        if (!String.IsNullOrEmpty(insert_mesa))
                        {
                            DisplayAlert("Erro", insert_mesa, "Ok");
                            // Stops before the sale screen opens when the table update failed.
                            return;
                        }

                        await Task.Delay(600);
                        // The sale screen opens below only when both the insert and the update
                        // went through.
                        entrar = true;
                        await Task.Delay(200);
                    }
                    else if (status == "R")
                    {
                        DisplayAlert("Aviso", "Aguardando pagamento.", "Ok");
                    }
                    else
                    {
                        // Any status other than "A" or "R" means the table is already open, so its
                        // sale screen opens directly.
                        await Navigation.PushPopupAsync(new loading());
                        Navigation.PushModalAsync(new abas_venda(xnmesa.Text, cod_user));
                    }
                    if (entrar)
                    {
                        entrar = false;
                        Navigation.PushModalAsync(new abas_venda(xnmesa.Text, cod_user));
                    }


                }
                else
                {
                    DisplayAlert("Aviso", "Numero da mesa informada está acima do registrado.", "Ok");
                }
            }
            catch (Exception ex)
            {
                DisplayAlert("", ex.ToString(), "Ok");
            }
        }

        /// <summary>
        /// Only shows the refresh indicator for one second and then hides it.
        /// </summary>
        private async void RefreshView_Refreshing(object sender, EventArgs e)
        {

            xrefresh.IsRefreshing = true;

            await Task.Delay(1000);

            xrefresh.IsRefreshing = false;
        }

        void logoff(object sender, EventArgs e)
        {
            Application.Current.Properties.Remove("User");
            Application.Current.Properties.Remove("Nome");
            Application.Current.Properties.Remove("IDjson");
            // Replacing MainPage drops the whole navigation stack instead of pushing the login on
            // top.
            Application.Current.MainPage = new login();
        }
        private void TrocaMesa(object sender, EventArgs e)
        {
            // Subscribes before the popup opens so its reply is not missed.
            AssinaMessagem();
            Navigation.PushPopupAsync(new troca_mesa());


        }
        private void AssinaMessagem()
        {

            // The handler removes itself after the first message, whatever its value, so each swap
            // attempt listens once.
            Xamarin.Forms.MessagingCenter.Subscribe<Messagem>(this, "TrocaMesa", async (Messagem message) =>
            {
                if (message.Valor == "Ok")
                {
                    await Navigation.PushPopupAsync(new loading());
                    // Pops the loading popup together with the swap popup before confirming.
                    await Navigation.PopAllPopupAsync(true);
                    DisplayAlert("Aviso", "Troca realizada com sucesso.", "Ok");

                }

                Xamarin.Forms.MessagingCenter.Unsubscribe<Messagem>(this, "TrocaMesa");
            });
        }
        private void TeladeAcrescimo(object sender, EventArgs e)
        {
            // Convert.ToInt16 throws OverflowException if the code is outside -32768..32767.
            Navigation.PushModalAsync(new vizualizacao_acrescimo(Convert.ToInt16(cod_user)));
        }
        private void ListaAtende(object sender, EventArgs e)
        {
            Navigation.PushPopupAsync(new lista_atendimento(cod_user));


        }

        public class MainPageViewModel
        {
            private const int RefreshDuration = 2;
            private readonly Random random;
            public bool IsRefreshing
            {
                get
                {
                    return isRefreshing;
                }
                set
                {
                    isRefreshing = value;
                }
            }

            private bool isRefreshing;
            /// <summary>
            /// Each read of this property builds a new Command.
            /// </summary>
            public ICommand RefreshCommand => new Command(async () => await RefreshItemsAsync());

            /// <summary>
            /// Building the view model also builds a paginaInicial with the parameterless
            /// constructor, which runs its database test.
            /// </summary>
            paginaInicial pi = new paginaInicial();
            public MainPageViewModel()
            {

                random = new Random();
            }



            async Task RefreshItemsAsync()
            {
                // Holds the flag true for RefreshDuration seconds, that is 2, then clears it.
                IsRefreshing = true;

                await Task.Delay(TimeSpan.FromSeconds(RefreshDuration));

                IsRefreshing = false;

            }
        }
    }
}
