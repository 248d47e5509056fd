/*
 * Holds one faturas_receber_parcelas_bx row as plain auto-properties. No member derives vr_bx from
 * vr_parcela or vr_desconto.
 */
using System;

namespace Tabelas {
    public class faturas_receber_parcelas_bx {
        public int cod_fatura { get; set; }
        public int cod_parc { get; set; }
        public DateTime dt_bx { get; set; }

        public double vr_desconto { get; set; }

        public double vr_parcela { get; set; }
        public double vr_bx { get; set; }
    }
}
