/*
 * Holds one formas_pagto_ row: an int code, a description and an int flag, each behind a plain
 * property with no checks.
 */
namespace Tabelas
{
   public class formas_pagto_
    {
        int cod_pagto;

        public int Cod_pagto
        {
            get { return cod_pagto; }
            set { cod_pagto = value; }
        }

        string descricao;

        public string Descricao
        {
            get { return descricao; }
            set { descricao = value; }
        }

        /// <summary>
        /// Flag_ativo accepts any int, not only 0 or 1, and defaults to 0 until set.
        /// </summary>
        int flag_ativo;

        public int Flag_ativo
        {
            get { return flag_ativo; }
            set { flag_ativo = value; }
        }



       
    }
}
