/*
 * Holds one orcamento_formas_pagto row: the orcamento it belongs to, a Cod_pagto code and that
 * code's total. Nothing here checks that the code exists in formas_pagto_.
 */
namespace Tabelas
{
   public class orcamento_formas_pagto
    {
        string orcamento;

        public string Orcamento
        {
            get { return orcamento; }
            set { orcamento = value; }
        }
        int cod_pagto;

        public int Cod_pagto
        {
            get { return cod_pagto; }
            set { cod_pagto = value; }
        }
        double vr_total;

        public double Vr_total
        {
            get { return vr_total; }
            set { vr_total = value; }
        }
    }
}
