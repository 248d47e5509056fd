/*
 * Holds one record's values in sixteen private fields, each read and written through a matching
 * public property that stores or returns the value unchanged, without validation, rounding or
 * conversion. Only Cod_empresa is an int; the other code fields, Nota and Serie are strings, so
 * leading zeros or non-digit text pass through untouched. Numeric amounts are independent fields,
 * and no property derives one from another.
 */
using System;

namespace Tabelas
{
    public class entrada_manual_
    {
        /// <summary>
        /// Usuario here is a string while caixa_.Usuario is an int, so moving a value between the
        /// two classes needs an explicit conversion.
        /// </summary>
        private int cod_empresa;
        /// <summary>
        /// Every string field starts as null, and its property returns null until assigned; empty
        /// strings are accepted like any other value.
        /// </summary>
        private string cod_seq;
        private string cod_forncedor;
        private string cod_transp;
        private string cod_nat_op;
        private string nota;
        private string serie;
        /// <summary>
        /// Money and quantity fields are double, so decimal amounts are binary floating point: 0.1
        /// + 0.2 reads back as 0.30000000000000004, and sums or equality tests on these values
        /// should round first.
        /// </summary>
        private double frete;
        /// <summary>
        /// Defaults to DateTime.MinValue until set, and any time part passed in is kept.
        /// </summary>
        private DateTime data;
        /// <summary>
        /// A double rather than an int, so a fractional quantity such as 2.5 is stored as given and
        /// nothing checks for whole numbers or negatives.
        /// </summary>
        private double qtd_itens;
        private string usuario;
        private string obs;
        private double vr_unit;
        private double vr_venda;
        /// <summary>
        /// A plain stored value: with Vr_unit 2.5 and Qtd_itens 4, Total still reads 0 until 10 is
        /// assigned to it, since no setter recomputes it.
        /// </summary>
        private double total;
        private string status;

        public int Cod_empresa
        {
            get
            {
                return this.cod_empresa;
            }

            set
            {
                cod_empresa = value;
            }
        }

        public string Cod_seq
        {
            get
            {
                return this.cod_seq;
            }

            set
            {
                cod_seq = value;
            }
        }

        public string Cod_forncedor
        {
            get
            {
                return this.cod_forncedor;
            }

            set
            {
                cod_forncedor = value;
            }
        }

        public string Cod_transp
        {
            get
            {
                return this.cod_transp;
            }

            set
            {
                cod_transp = value;
            }
        }

        public string Cod_nat_op
        {
            get
            {
                return this.cod_nat_op;
            }

            set
            {
                cod_nat_op = value;
            }
        }

        public string Nota
        {
            get
            {
                return this.nota;
            }

            set
            {
                nota = value;
            }
        }

        public string Serie
        {
            get
            {
                return this.serie;
            }

            set
            {
                serie = value;
            }
        }

        public double Frete
        {
            get
            {
                return this.frete;
            }

            set
            {
                frete = value;
            }
        }

        public DateTime Data
        {
            get
            {
                return this.data;
            }

            set
            {
                data = value;
            }
        }

        public double Qtd_itens
        {
            get
            {
                return this.qtd_itens;
            }

            set
            {
                qtd_itens = value;
            }
        }

        public string Usuario
        {
            get
            {
                return this.usuario;
            }

            set
            {
                usuario = value;
            }
        }

        public string Obs
        {
            get
            {
                return this.obs;
            }

            set
            {
                obs = value;
            }
        }

        public double Vr_unit
        {
            get
            {
                return this.vr_unit;
            }

            set
            {
                vr_unit = value;
            }
        }

        public double Vr_venda
        {
            get
            {
                return this.vr_venda;
            }

            set
            {
                vr_venda = value;
            }
        }

        public double Total
        {
            get
            {
                return this.total;
            }

            set
            {
                total = value;
            }
        }

        public string Status
        {
            get
            {
                return this.status;
            }

            set
            {
                status = value;
            }
        }
    }
}
