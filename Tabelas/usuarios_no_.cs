/*
 * Holds one usuarios_no_ row: a long Codigo, user and company codes, a computer name, a Data
 * timestamp and an origin text. Each property only stores and returns its field.
 */
using System;

namespace Tabelas
{
    public class usuarios_no_
    {
        long codigo;

        public long Codigo
        {
            get { return codigo; }
            set { codigo = value; }
        }
        int usuario;

        public int Usuario
        {
            get { return usuario; }
            set { usuario = value; }
        }
        string nome_computador;

        public string Nome_computador
        {
            get { return nome_computador; }
            set { nome_computador = value; }
        }
        DateTime data;

        public DateTime Data
        {
            get { return data; }
            set { this.data = value; }
        }

        int empresa;

        public int Empresa
        {
            get { return empresa; }
            set { empresa = value; }
        }

        /// <summary>
        /// The property is named origem in lower case while its field is valorOrigem, so code that
        /// maps properties by name sees origem.
        /// </summary>
        string valorOrigem;

        public string origem
        {
            get { return valorOrigem; }
            set { valorOrigem = value; }
        }

    }
}
