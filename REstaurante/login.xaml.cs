/*
 * Runs the login screen. On creation it seeds default server, database and printer setting files,
 * then tries one database connection and reports the outcome. Typing a numeric user code looks up
 * that user's name in the usuarios table while a loading popup shows. Entering stores the code and
 * name in the application properties and opens the home page modally, passing both.
 */
namespace REstaurante
{
    using System;
    using System.Linq;
    using System.Data;
    using System.IO;
    using System.Net;
    using System.Net.Sockets;
    using System.Threading.Tasks;

    using Xamarin.Forms;
    using Xamarin.Forms.Xaml;

    using Newtonsoft.Json;
    
    using REstaurante.PopUps;

    using Rg.Plugins.Popup;
    using Rg.Plugins.Popup.Pages;
    using Rg.Plugins.Popup.Extensions;

    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class login : ContentPage
    {
        public string file = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), "ip.txt");

        public string txt_base = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), "base.txt");

        public string txt_impressora = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), "impressora.txt");
        
        public login(){

            this.InitializeComponent();   

            // This must run before the connection test, because the failure message reads the ip
            // and base files back.
            ip_base();

            xdata.Text = System.DateTime.Today.ToShortDateString();         

            try
            {
                conexao_postgres.bancoDbOpen().Close();
                DisplayAlert("Aviso", "Conectado", "Ok");
                 

            }catch (Exception e){    
                DisplayAlert("Aviso", e.Message + "\nServer = " + File.ReadAllText(file) + "\nDatabase = " + File.ReadAllText(txt_base) + "\n" +
                                      "Seu IP: " + Ret_ip(), "Ok");                  
            }                  
        }

        public login(string back) : this(){
            
            // A page that is not shown yet has an empty stack, so there is nothing below to remove.
            var paginas = Navigation.NavigationStack.Count;
            if (paginas >= 2)
                Navigation.RemovePage(Navigation.NavigationStack[paginas - 2]);            
        }

        

        public string Ret_ip(){            

            // Takes the last address the host name resolves to; whether that is IPv4 or IPv6
            // depends on the order DNS returns.
            return Dns.GetHostEntry(Dns.GetHostName()).AddressList.Last().ToString(); 
        }

        private void ip_base(){

            // Files are written only when they are absent, so edited values survive restarts.
            if (!File.Exists(file)){
                File.WriteAllText(file, "192.168.1.18"); //IP
            }

            if (!File.Exists(txt_base)){
                File.WriteAllText(txt_base, "dbsistema"); //Database
            }
            
            if (!File.Exists(txt_impressora)){
                File.WriteAllText(txt_impressora, "");
            }

                      
        }


        private async Task EntrarAsync(object sender, EventArgs e)
        { 
            
        }       

      
        private async void xuser_TextChanged(object sender, TextChangedEventArgs e)
        {
            try
            {
                if (xuser.Text.Length > 0)
                {
                    try
                    {
                        await Navigation.PushPopupAsync(new loading());

                        // Only text that parses as a long reaches the query, and the parsed number
                        // is concatenated rather than the raw text, so "12a" skips the query and
                        // clears the name. Result blocks until the background query finishes.
                        DataTable dt = long.TryParse(xuser.Text, out long usuario)
                            ? conexao_postgres.consulta("select * from usuarios where usuario = " + usuario).Result
                            : new DataTable();

                        if (dt.Rows.Count > 0)
                        {
                            // If several rows match, the name from the last one is shown.
                            foreach (DataRow x in dt.Rows)
                            {
                                xnome.Text = x["nome"].ToString();
                            }
                        }
                        else
                        {
                            xnome.Text = "";
                        }

                        // Popups are dismissed on both the success path and the error path.
                        Navigation.PopAllPopupAsync();
                    }
                    catch (Exception ex)
                    {
                        Navigation.PopAllPopupAsync();
                        DisplayAlert("Erro", ex.Message, "OK");
                    }

                }
                // Clearing the field also empties the name, which stops Entrar from proceeding.
                if (xuser.Text.Length == 0)
                {
                    xnome.Text = "";
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        private void opcoes(object sender, EventArgs e)
        {
            Navigation.PushPopupAsync(new REstaurante.PopUps.opcoes());
        }

        private async void Entrar(object sender, EventArgs e)
        {
                // A name is present only after a lookup has matched, so entry requires a known
                // user code.
                if (!string.IsNullOrEmpty(xnome.Text))
                {
                    // Keys are removed first because Properties is a dictionary and Add throws on
                    // an existing key; IDjson is cleared here and not set again.
                    Xamarin.Forms.Application.Current.Properties.Remove("User");
                    Xamarin.Forms.Application.Current.Properties.Remove("Nome");
                    Xamarin.Forms.Application.Current.Properties.Remove("IDjson");
                    

                    // Values are stored as JSON strings, so user 12 is saved as the quoted text
                    // "12" and must be deserialized when read.
                    Xamarin.Forms.Application.Current.Properties.Add("User", JsonConvert.SerializeObject(xuser.Text));
                    Xamarin.Forms.Application.Current.Properties.Add("Nome", JsonConvert.SerializeObject(xnome.Text));

                    // Persists the properties so they are still available after the app restarts.
                    await Xamarin.Forms.Application.Current.SavePropertiesAsync();

                   
                       await Navigation.PushPopupAsync(new loading());
                       Navigation.PushModalAsync(new paginaInicial(xnome.Text, xuser.Text));
                    

                }
        }

        
    }
}
