using System.Net.Http;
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
}
