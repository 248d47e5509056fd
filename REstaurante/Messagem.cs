namespace REstaurante
{
    /// <summary>
    /// Aviso trocado entre as telas pelo MessagingCenter ("Venda", "TrocaMesa").
    /// </summary>
    public class Messagem
    {
        public string Titulo { get; set; }
        public string Valor { get; set; }
    }
}
