using Newtonsoft.Json;
using Xamarin.Forms;

namespace REstaurante
{
    public class App : Application
    {
        /// <summary>
        /// Abre a pagina inicial quando ha uma sessao salva pelo ENTRAR do login; senao, o login.
        /// </summary>
        public App()
        {
            if (Properties.ContainsKey("User") && Properties.ContainsKey("Nome"))
            {
                MainPage = new paginaInicial(JsonConvert.DeserializeObject<string>(Properties["Nome"].ToString()), JsonConvert.DeserializeObject<string>(Properties["User"].ToString()));
            }
            else
            {
                MainPage = new login();
            }
        }
    }
}
