/*
 * Holds one payment-method amount per sale as plain data: two int keys and a Double total behind
 * pass-through properties, with no check that totals match the sale.
 */
using System;


namespace Tabelas
{
    public class vendas_formas_pagto_
    {
        int cod_venda;
        int cod_pagto;
        Double vr_total;

        public int Cod_venda
        {
            get { return cod_venda; }
            set { cod_venda = value; }
        }

        public int Cod_pagto
        {
            get { return cod_pagto; }
            set { cod_pagto = value; }
        }

        public Double Vr_total
        {
            get { return vr_total; }
            set { vr_total = value; }
        }
    }
}
