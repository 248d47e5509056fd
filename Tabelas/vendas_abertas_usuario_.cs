/*
 * Holds a user code, a machine name string and a Venda string as plain data behind pass-through
 * properties; Venda here is a string, while other sale classes use an int.
 */
namespace Tabelas
{
    public class vendas_abertas_usuario_
    {
        int cod_usuario;
        string nome_pc;
        string venda;

        #region propriedades
        public int Cod_usuario
        {
            get { return cod_usuario; }
            set { cod_usuario = value; }
        }

        public string Nome_pc
        {
            get  {  return nome_pc; }
            set  {  nome_pc = value; }
        }

        public string Venda
        {
            get { return venda; }
            set { venda = value; }
        }
        #endregion
    }
}
