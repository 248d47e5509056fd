/*
 * Holds one lot row linked by a string Cod_produto, as plain data behind pass-through properties.
 * Quant_lote and Quant_saida are stored apart, and no remaining quantity is computed. Dt_fab and
 * Dt_val read as DateTime.MinValue until set, and nothing checks that one falls after the other.
 */
using System;

namespace Tabelas
{
    public class produtos_medicamento_
    {
        int cod_lote;
        string cod_produto;
        string cod_anvisa;
        string nr_lote;
        /// <summary>
        /// Remaining stock must be worked out by the caller: with Quant_lote 50 and Quant_saida 12,
        /// 38 remain, but no member holds that number.
        /// </summary>
        Double quant_lote;
        DateTime dt_fab;
        DateTime dt_val;
        Double vpmc;
        Double quant_saida;
        /// <summary>
        /// Status is an int with no fixed set of values.
        /// </summary>
        int status;

        #region propriedades
        public int Cod_lote
        {
            get { return cod_lote; }
            set { cod_lote = value; }
        }

        public string Cod_produto
        {
            get { return cod_produto; }
            set { cod_produto = value; }
        }

        public string Cod_anvisa
        {
            get { return cod_anvisa; }
            set { cod_anvisa = value; }
        }

        public string Nr_lote
        {
            get { return nr_lote; }
            set { nr_lote = value; }
        }

        public Double Quant_lote
        {
            get { return quant_lote; }
            set { quant_lote = value; }
        }

        public DateTime Dt_fab
        {
            get { return dt_fab; }
            set { dt_fab = value; }
        }

        public DateTime Dt_val
        {
            get { return dt_val; }
            set { dt_val = value; }
        }

        public Double Vpmc
        {
            get { return vpmc; }
            set { vpmc = value; }
        }

        public Double Quant_saida
        {
            get { return quant_saida; }
            set { quant_saida = value; }
        }

        public int Status
        {
            get { return status; }
            set { status = value; }
        }
        #endregion
    }
}
