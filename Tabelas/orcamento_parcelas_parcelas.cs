/*
 * Holds one orcamento_parcelas_parcelas row. It carries the orcamento key, company, Tipo_fatura,
 * Cod_fatura and Cod_parc, bank codes, due and receipt dates, and the parcel and baixa amounts.
 * All properties are plain pass-throughs with no derivation.
 */
using System;

namespace Tabelas
{
   public class orcamento_parcelas_parcelas
    {
        string orcamento;

        public string Orcamento
        {
            get { return orcamento; }
            set { orcamento = value; }
        }
        int cod_empresa;

        public int Cod_empresa
        {
            get { return cod_empresa; }
            set { cod_empresa = value; }
        }
        string tipo_fatura;

        public string Tipo_fatura
        {
            get { return tipo_fatura; }
            set { tipo_fatura = value; }
        }
        int cod_fatura;

        public int Cod_fatura
        {
            get { return cod_fatura; }
            set { cod_fatura = value; }
        }
        /// <summary>
        /// Cod_parc is a string here, while faturas_receber_parcelas_bx.cod_parc is an int. Moving
        /// a value between them needs an explicit conversion, e.g. int.Parse("3") gives 3, and a
        /// non-numeric string throws FormatException.
        /// </summary>
        string cod_parc;

        public string Cod_parc
        {
            get { return cod_parc; }
            set { cod_parc = value; }
        }
        /// <summary>
        /// Cod_banco and Cod_banco_seq are separate ints; nothing here checks the pair.
        /// </summary>
        int cod_banco;

        public int Cod_banco
        {
            get { return cod_banco; }
            set { cod_banco = value; }
        }
        int cod_banco_seq;

        public int Cod_banco_seq
        {
            get { return cod_banco_seq; }
            set { cod_banco_seq = value; }
        }
        DateTime data_vencimento;

        public DateTime Data_vencimento
        {
            get { return data_vencimento; }
            set { data_vencimento = value; }
        }
        /// <summary>
        /// Stays DateTime.MinValue until set, and a reader cannot tell an unset date from one
        /// assigned that same value.
        /// </summary>
        DateTime data_recebimento;

        public DateTime Data_recebimento
        {
            get { return data_recebimento; }
            set { data_recebimento = value; }
        }
        double vr_parcela;

        public double Vr_parcela
        {
            get { return vr_parcela; }
            set { vr_parcela = value; }
        }
        /// <summary>
        /// Independent of Vr_parcela: a parcel of 100 with Vr_baixa 40 is stored as given, and
        /// nothing computes the remaining 60.
        /// </summary>
        double vr_baixa;

        public double Vr_baixa
        {
            get { return vr_baixa; }
            set { vr_baixa = value; }
        }
    }
}
