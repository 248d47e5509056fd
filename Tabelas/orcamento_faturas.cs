/*
 * Holds one orcamento_faturas row, tied to an orcamento through the string Orcamento field. It
 * carries company, Tipo_fatura, customer and seller codes, an issue date and amounts. Every
 * property is a plain pass-through to its backing field, so no amount is derived from another.
 */
using System;

namespace Tabelas
{
    public class orcamento_faturas
    {

        /// <summary>
        /// Held as a string, like the Orcamento field of the other orcamento_ classes here. Any
        /// match on it compares text, so a value with extra spaces differs from one without.
        /// </summary>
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
        int cod_cliente;

        public int Cod_cliente
        {
            get { return cod_cliente; }
            set { cod_cliente = value; }
        }
        int cod_vendedor;

        public int Cod_vendedor
        {
            get { return cod_vendedor; }
            set { cod_vendedor = value; }
        }
        DateTime data_emissao;

        public DateTime Data_emissao
        {
            get { return data_emissao; }
            set { data_emissao = value; }
        }
        /// <summary>
        /// All amounts are double, so sums of them carry binary floating-point rounding, and 0.1 +
        /// 0.2 is not exactly 0.3.
        /// </summary>
        double vr_bruto;

        public double Vr_bruto
        {
            get { return vr_bruto; }
            set { vr_bruto = value; }
        }
        double vr_descontos;

        public double Vr_descontos
        {
            get { return vr_descontos; }
            set { vr_descontos = value; }
        }
        double vr_acrescimos;

        public double Vr_acrescimos
        {
            get { return vr_acrescimos; }
            set { vr_acrescimos = value; }
        }
        /// <summary>
        /// Stored, not computed: after setting Vr_bruto 100, Vr_descontos 10 and Vr_acrescimos 5,
        /// Vr_liquido still reads 0 until a caller sets it, for example to 95.
        /// </summary>
        double vr_liquido;

        public double Vr_liquido
        {
            get { return vr_liquido; }
            set { vr_liquido = value; }
        }
        /// <summary>
        /// An int code like the other Cod_ fields; 0 is the unset value.
        /// </summary>
        int plano_conto;

        public int Plano_conto
        {
            get { return plano_conto; }
            set { plano_conto= value; }
        }

        

    }
}
