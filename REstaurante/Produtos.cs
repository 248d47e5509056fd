/*
 * Holds one product line as plain settable properties: product and variant codes, fiscal codes
 * such as NCM, CST and CFOP, quantity and prices, the ICMS, IPI, PIS and COFINS base, rate and
 * value triples, net and gross weight, batch data and several integer flags. It has no logic of
 * its own, so every value is whatever a caller assigns.
 */
using System;

namespace REstaurante
{
    /// <summary>
    /// Until a caller sets them, numeric properties read as zero and string properties as null.
    /// </summary>
    public class Produtos
    {

        /// <summary>
        /// cod_produto is text here, while cod_grupo, cod_grade and cod_lote are integers, so
        /// callers converting between them must parse or format.
        /// </summary>
        public string cod_produto { get; set; }
        public string desc_produto { get; set; }
        public string desc_fiscal { get; set; }
        public int cod_grupo { get; set; }
        public int cod_grade { get; set; }
        public string cod_und { get; set; }
        public string grade { get; set; }
        public string ean { get; set; }
        public string ncm { get; set; }
        public string cst { get; set; }
        public string cfop { get; set; }
        public string unidade { get; set; }
        public double qtde { get; set; }
        public double valor { get; set; }
        public double vr_promocao { get; set; }
        public double desconto { get; set; }
        public double frete { get; set; }
        public double outros { get; set; }
        public double vr_total_trib { get; set; }
        public double icms_vr_base_calculo { get; set; }
        public double icms_percentual { get; set; }
        public double icms_valor { get; set; }
        public double ipi_vr_base_calculo { get; set; }
        public double ipi_percentual { get; set; }
        public double ipi_valor { get; set; }
        public double pis_vr_base_calculo { get; set; }
        public double pis_percentual { get; set; }
        public double pis_valor { get; set; }
        public double cofins_vr_base_calculo { get; set; }
        public double cofins_percentual { get; set; }
        public double cofins_valor { get; set; }
        public double pesol { get; set; }
        public double pesob { get; set; }
        public string nr_lote { get; set; }

        public double quant_lote { get; set; }

        /// <summary>
        /// dt_fab and dt_val are non-nullable DateTime values, so an unset batch date reads as
        /// DateTime.MinValue rather than null.
        /// </summary>
        public DateTime dt_fab { get; set; }
        public DateTime dt_val { get; set; }

        public int cod_lote { get; set; }
        public string Obs { get; set; }
        public int tipo { get; set; }

        public double vr_real { get; set; }


        public string icms_icmssn { get; set; }

        public int tecnico { get; set; }

        public int impresso_pedido { get; set; }

        public int cod_departamento { get; set; }

    }
}
