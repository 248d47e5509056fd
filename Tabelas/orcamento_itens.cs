/*
 * Holds one line of an orcamento. It covers product identity, quantities and prices, a base, rate
 * and value group for each of ICMS, IPI, PIS and COFINS, weights, and lot data. Each property only
 * stores and returns its backing field, and no member computes Total, any tax value or a lot
 * quantity, so the code that fills the object must keep them consistent. Unset numbers read 0,
 * strings null and dates DateTime.MinValue.
 */
using System;

namespace Tabelas
{
    public class orcamento_itens
    {
        string obs;

        public string Obs
        {
            get { return obs; }
            set { obs = value; }
        }
       

        /// <summary>
        /// Codigo and Itens are two separate ints; nothing links or numbers them.
        /// </summary>
        int codigo;

        public int Codigo
        {
            get { return codigo; }
            set { codigo = value; }
        }
        int itens;

        public int Itens
        {
            get { return itens; }
            set { itens = value; }
        }
        /// <summary>
        /// String link to the orcamento, compared as text wherever rows are matched on it.
        /// </summary>
        string orcamento;

        public string Orcamento
        {
            get { return orcamento; }
            set { orcamento = value; }
        }
        int cod_produto;

        public int Cod_produto
        {
            get { return cod_produto; }
            set { cod_produto = value; }
        }
        /// <summary>
        /// Cod_grade (int) and Grade (string) are set independently; changing one leaves the other
        /// as it was.
        /// </summary>
        int cod_grade;

        public int Cod_grade
        {
            get { return cod_grade; }
            set { cod_grade = value; }
        }
        string grade;

        public string Grade
        {
            get { return grade; }
            set { grade = value; }
        }
        /// <summary>
        /// Ean, Ncm and Cfop are strings, so leading zeros are kept and no length or digit check is
        /// applied.
        /// </summary>
        string ean;

        public string Ean
        {
            get { return ean; }
            set { ean = value; }
        }
        string descricao_produto;

        public string Descricao_produto
        {
            get { return descricao_produto; }
            set { descricao_produto = value; }
        }
        string descricao_fiscal;

        public string Descricao_fiscal
        {
            get { return descricao_fiscal; }
            set { descricao_fiscal = value; }
        }
        string ncm;

        public string Ncm
        {
            get { return ncm; }
            set { ncm = value; }
        }
        string cfop;

        public string Cfop
        {
            get { return cfop; }
            set { cfop = value; }
        }
        string unidade;

        public string Unidade
        {
            get { return unidade; }
            set { unidade = value; }
        }
        /// <summary>
        /// Quantidade is a double, so fractional amounts such as 1.5 are accepted, along with
        /// negatives and zero.
        /// </summary>
        double quantidade;

        public double Quantidade
        {
            get { return quantidade; }
            set { quantidade = value; }
        }
        double valor;

        public double Valor
        {
            get { return valor; }
            set { valor = value; }
        }
        /// <summary>
        /// Total is not derived from Quantidade and Valor. With Quantidade 2 and Valor 10.5 it
        /// stays 0 until a caller sets it, for example to 21.
        /// </summary>
        double total;

        public double Total
        {
            get { return total; }
            set { total = value; }
        }
        /// <summary>
        /// Desconto, Frete and Outros are per-line values. Nothing here adds them into the header
        /// totals of orcamentos.
        /// </summary>
        double desconto;

        public double Desconto
        {
            get { return desconto; }
            set { desconto = value; }
        }
        double frete;

        public double Frete
        {
            get { return frete; }
            set { frete = value; }
        }
        double outros;

        public double Outros
        {
            get { return outros; }
            set { outros = value; }
        }

        /// <summary>
        /// A stored double like the others; no tax field below feeds into it.
        /// </summary>
        double vr_total_trib;

        public double Vr_total_trib
        {
            get { return vr_total_trib; }
            set { vr_total_trib = value; }
        }


        /// <summary>
        /// Icms_origem and each _cst field are plain ints; any value, including negatives, is
        /// accepted.
        /// </summary>
        int icms_origem;
        public int Icms_origem
        {
            get { return icms_origem; }
            set { icms_origem = value; }
        }


        /// <summary>
        /// Each tax group repeats the pattern CST, base, percentual, valor, and the valor is
        /// stored, not derived. A base of 200 with percentual 18 gives Icms_valor 36 only if the
        /// caller computes and assigns it. The class cannot tell whether 18 or 0.18 was meant as
        /// the rate.
        /// </summary>
        int icms_cst;

        public int Icms_cst
        {
            get { return icms_cst; }
            set { icms_cst = value; }
        }

        double icms_vr_base_calculo;

        public double Icms_vr_base_calculo
        {
            get { return icms_vr_base_calculo; }
            set { icms_vr_base_calculo = value; }
        }

        double icms_percentual;

        public double Icms_percentual
        {
            get { return icms_percentual; }
            set { icms_percentual = value; }
        }

        double icms_valor;

        public double Icms_valor
        {
            get { return icms_valor; }
            set { icms_valor = value; }
        }

        /// <summary>
        /// Same CST, base, percentual, valor layout as ICMS, with the same lack of derivation.
        /// </summary>
        int ipi_cst;

        public int Ipi_cst
        {
            get { return ipi_cst; }
            set { ipi_cst = value; }
        }
        double ipi_vr_base_calculo;

        public double Ipi_vr_base_calculo
        {
            get { return ipi_vr_base_calculo; }
            set { ipi_vr_base_calculo = value; }
        }
        double ipi_percentual;

        public double Ipi_percentual
        {
            get { return ipi_percentual; }
            set { ipi_percentual = value; }
        }
        double ipi_valor;

        public double Ipi_valor
        {
            get { return ipi_valor; }
            set { ipi_valor = value; }
        }
        /// <summary>
        /// PIS group, laid out like IPI; values are independent of the ICMS and IPI fields.
        /// </summary>
        int pis_cst;

        public int Pis_cst
        {
            get { return pis_cst; }
            set { pis_cst = value; }
        }
        double pis_vr_base_calculo;

        public double Pis_vr_base_calculo
        {
            get { return pis_vr_base_calculo; }
            set { pis_vr_base_calculo = value; }
        }
        double pis_percentual;

        public double Pis_percentual
        {
            get { return pis_percentual; }
            set { pis_percentual = value; }
        }
        double pis_valor;

        public double Pis_valor
        {
            get { return pis_valor; }
            set { pis_valor = value; }
        }
        /// <summary>
        /// COFINS group; each of its four fields is set on its own.
        /// </summary>
        int cofins_cst;

        public int Cofins_cst
        {
            get { return cofins_cst; }
            set { cofins_cst = value; }
        }
        double cofins_vr_base_calculo;

        public double Cofins_vr_base_calculo
        {
            get { return cofins_vr_base_calculo; }
            set { cofins_vr_base_calculo = value; }
        }
        double cofins_percentual;

        public double Cofins_percentual
        {
            get { return cofins_percentual; }
            set { cofins_percentual = value; }
        }
        double cofins_valor;

        public double Cofins_valor
        {
            get { return cofins_valor; }
            set { cofins_valor = value; }
        }

        /// <summary>
        /// Pesol and Pesob are two separate weights with no check that one is not larger than the
        /// other. Nothing sums them into the orcamentos header, which has fields of the same names.
        /// </summary>
        double pesol;

        public double Pesol
        {
            get { return pesol; }
            set { pesol = value; }
        }
        double pesob;

        public double Pesob
        {
            get { return pesob; }
            set { pesob = value; }
        }

        /// <summary>
        /// Cod_lote (int) and Nr_lote (string) are independent, so a line can carry one without the
        /// other.
        /// </summary>
        int cod_lote;

        public int Cod_lote
        {
            get { return cod_lote; }
            set { cod_lote = value; }
        }
        string nr_lote;

        public string Nr_lote
        {
            get { return nr_lote; }
            set { nr_lote = value; }
        }
        /// <summary>
        /// Separate from Quantidade; nothing checks that Quant_lote matches or stays within it.
        /// </summary>
        double quant_lote;

        public double Quant_lote
        {
            get { return quant_lote; }
            set { quant_lote = value; }
        }
        /// <summary>
        /// Dt_fab and Dt_val are not compared, so a validity date earlier than the fabrication date
        /// is accepted. Both default to DateTime.MinValue.
        /// </summary>
        DateTime dt_fab;

        public DateTime Dt_fab
        {
            get { return dt_fab; }
            set { dt_fab = value; }
        }
        DateTime dt_val;

        public DateTime Dt_val
        {
            get { return dt_val; }
            set { dt_val = value; }
        }
    }
}
