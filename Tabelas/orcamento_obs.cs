/*
 * Holds one orcamento_obs row: free-text Obs tied to an orcamento by its string key, plus a Data
 * that stays DateTime.MinValue until set.
 */
using System;

namespace Tabelas
{
    public class orcamento_obs
    {
        string orcamento;

        public string Orcamento
        {
            get { return orcamento; }
            set { orcamento = value; }
        }
        string obs;

        public string Obs
        {
            get { return obs; }
            set { obs = value; }
        }
        DateTime data;

        public DateTime Data
        {
            get { return data; }
            set { data = value; }
        }
    }
}
