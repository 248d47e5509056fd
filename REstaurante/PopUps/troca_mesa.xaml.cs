using Newtonsoft.Json;
using REstaurante.PaginaGuias;
using Rg.Plugins.Popup.Extensions;
using Rg.Plugins.Popup.Services;
using System;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Net.Http;
using System.Net.Http.Headers;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace REstaurante.PopUps
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class troca_mesa : Rg.Plugins.Popup.Pages.PopupPage
    {
     
        public troca_mesa()
        {
            InitializeComponent();
        }

        private void Fechar(object sender, EventArgs e)
        {
            Navigation.PopAllPopupAsync();
        }

        private void Confirmar(object sender, EventArgs e)
        {
            // The highest table number is the existence bound; any number up to it counts as an
            // existing table.
            int ultima_mesa = conexao_postgres.retornar_count("select max(nr_mesa) from mesas_abertas_fechada").Result;

            // An empty or non-numeric entry counts as a table that does not exist.
            if (int.TryParse(m1.Text, out int origem) && int.TryParse(m2.Text, out int destino) && ultima_mesa >= origem && ultima_mesa >= destino)
            {
                // Status "O" marks an occupied table and "A" a free one.
                if (conexao_postgres.retornar_string("select status from mesas_abertas_fechada where nr_mesa = " + Convert.ToInt32(m1.Text)).Result != "O")
                {
                    DisplayAlert("Erro", "Mesa atual não está vinculada a nenhuma venda, portanto troca de mesa não foi realizada.", "Ok");
                    
                }
                else
                {
                    if (conexao_postgres.retornar_string("select status from mesas_abertas_fechada where nr_mesa = " + Convert.ToInt32(m2.Text)).Result != "A")
                    {
                        DisplayAlert("Erro", "Mesa destino está vinculada a uma venda, portanto troca de mesa não foi realizada.", "Ok");
                        
                    }                    
                    else
                    {
                        // The move runs before the message so other screens reload data that has
                        // already moved; a failed move sends no message. Subscribers must listen
                        // for Messagem on "TrocaMesa".
                        if (!MudancaOk()) //REALIZA TROCA DE MESA
                            return;
                        Messagem message = new Messagem() { Titulo = "0", Valor = "Ok" };
                        try
                        {
                            MessagingCenter.Send(message, "TrocaMesa");                                                                            
                            Navigation.PopAllPopupAsync();                            
                        }
                        catch (Exception)
                        {
                            
                        }      
                    }
                }               
            }
            else
            {
                DisplayAlert("Erro", "Mesa informada não existe.", "Ok");
               
            }

        }

        /// <summary>
        /// Copies venda, status, valor and garcon to the destination, then resets the origin. The
        /// copy must come first, and a failed copy leaves the origin as it is and returns false.
        /// </summary>
        bool MudancaOk()
        {
            //REALIZA TROCA
            //INSERE OS DADOS DE VENDA NA MESA DESTINO
            foreach (DataRow dr in conexao_postgres.consulta("select * from mesas_abertas_fechada where nr_mesa = " + Convert.ToInt32(m1.Text)).Result.Rows)
            {                
                try
                {
                    // Written back with a dot for SQL in any culture, e.g. 12.50 -> "12.5".
                    double valor = Convert.ToDouble(dr.ItemArray[3]);
                    // Doubling single quotes keeps text inside the SQL literal.
                    string erro_copia = conexao_postgres.excutar_script("update mesas_abertas_fechada set venda = '" + dr.ItemArray[1].ToString().Replace("'", "''") +
                            "',  status = '" + dr.ItemArray[2].ToString().Replace("'", "''") +
                            "', valor = " + valor.ToString(CultureInfo.InvariantCulture) +
                            ", garcon = " + Convert.ToInt32(dr.ItemArray[4].ToString() ).ToString() +
                            " where nr_mesa = " + Convert.ToInt32(m2.Text)).Result;                    
                    if (erro_copia != null)
                    {
                        DisplayAlert("Erro", erro_copia, "Ok");
                        return false;
                    }
                }
                catch (Exception erro)
                {
                    DisplayAlert("Erro", erro.Message, "Ok");                    
                    return false;
                }

                //RETIRA OS DADOS DA MESA DE ORIGEM
                try
                {
                    // These values are the free-table state the status checks expect.
                    _ = conexao_postgres.excutar_script("update mesas_abertas_fechada set venda = '0',  status = 'A', valor = 0, garcon = 0 where nr_mesa = " + Convert.ToInt32(m1.Text)).Result;
                }
                catch (Exception erro)
                {
                    DisplayAlert("Erro", erro.Message, "Ok");
                }
            }
            return true;
        }
    }
}
