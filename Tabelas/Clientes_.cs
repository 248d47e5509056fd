/*
 * Holds one customer record as plain data: each private field is read and written only through a
 * matching public property, and three auto-properties sit beside them. Neither the getters nor the
 * setters check, convert or fill in anything, so a value comes back exactly as it was stored. A
 * field that was never set keeps the language default: 0 for the int members and null for the
 * string members.
 */
namespace Tabelas
{
    /// <summary>
    /// Every member can be both read and written, and the class never checks one member against
    /// another, so callers must keep related values consistent themselves.
    /// </summary>
    public class Clientes_
    {
        int codigo;
        string razaosocial;
        string fantasia;
        /// <summary>
        /// Pessoa, Consufinal, Diferido and Ehtransp are free strings, and nothing here limits
        /// which values they may hold.
        /// </summary>
        string pessoa;
        string cnpj;
        string inscest;
        string endereco;
        string numero;
        string bairro;
        /// <summary>
        /// Cep is an int, so leading zeros are not kept: a text value "01310100" parsed into it is
        /// stored as 1310100, and callers that need the full digit string must pad it back
        /// themselves.
        /// </summary>
        int cep;
        /// <summary>
        /// Codcidade and Cidade are stored separately, and setting one never updates the other.
        /// </summary>
        string codcidade;
        string uf;
        string telefone;
        string contato;
        string ramalcontato;
        string email;
        string consufinal;
        string diferido;
        string ehtransp;
        string complemento;
        string codigo_pais;
        string obs_doc;
        /// <summary>
        /// Indiedest is an int, unlike the string flags beside it, so it reads 0 until a value is
        /// assigned.
        /// </summary>
        int indiedest;
        string cidade;

        #region propriedades
        public int Codigo
        {
            get{return codigo;}
            set { codigo = value; }
        }

        public string Razaosocial
        {
            get { return razaosocial; }
            set { razaosocial = value; }
        }

        public string Fantasia
        {
            get { return fantasia; }
            set { fantasia = value; }
        }

        public string Pessoa
        {
            get { return pessoa; }
            set { pessoa = value; }
        }

        public string Cnpj
        {
            get { return cnpj; }
            set { cnpj = value; }
        }

        public string Inscest
        {
            get { return inscest; }
            set { inscest = value; }
        }

        public string Endereco
        {
            get { return endereco; }
            set { endereco = value; }
        }

        public string Numero
        {
            get { return numero; }
            set { numero = value; }
        }

        public string Bairro
        {
            get { return bairro; }
            set { bairro = value; }
        }

        public int Cep
        {
            get { return cep; }
            set { cep = value; }
        }

        public string Codcidade
        {
            get { return codcidade; }
            set { codcidade = value; }
        }

        public string Uf
        {
            get { return uf; }
            set { uf = value; }
        }

        public string Telefone
        {
            get { return telefone; }
            set { telefone = value; }
        }

        public string Contato
        {
            get { return contato; }
            set { contato = value; }
        }

        public string Ramalcontato
        {
            get { return ramalcontato; }
            set { ramalcontato = value; }
        }

        public string Email
        {
            get { return email; }
            set { email = value; }
        }

        public string Consufinal
        {
            get { return consufinal; }
            set { consufinal = value; }
        }

        public string Diferido
        {
            get { return diferido; }
            set { diferido = value; }
        }

        public string Ehtransp
        {
            get { return ehtransp; }
            set { ehtransp = value; }
        }


        public string Complemento
        {
            get { return complemento; }
            set { complemento = value; }
        }

        public string Codigo_pais
        {
            get { return codigo_pais; }
            set { codigo_pais = value; }
        }

        public string Obs_doc
        {
            get { return obs_doc; }
            set { obs_doc = value; }
        }

        public int Indiedest
        {
            get { return indiedest; }
            set { indiedest = value; }
        }

        public string Cidade
        {
            get { return cidade; }
            set { cidade = value; }
        }
        #endregion

        /// <summary>
        /// The three tipo_ auto-properties are independent ints, so one record may carry any mix of
        /// them; the class does not enforce that only one is set.
        /// </summary>
        public int tipo_cliente { get; set; }

        public int tipo_fornecedor { get; set; }

        public int tipo_transporte { get; set; }
    }
}
