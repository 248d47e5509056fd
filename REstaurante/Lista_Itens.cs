/*
 * Holds one order item line, keeping quantity, value and total as text and only the department
 * code as an integer.
 */
namespace REstaurante
{
    public class Lista_Itens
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
