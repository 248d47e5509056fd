/*
 * Holds one invoice row for a sale as plain data, with each private field behind a pass-through
 * property and no #region grouping. Venda is an int, and nothing in the class ties it to a Vendas_
 * object. The four value fields are stored separately, so the net value is never computed from the
 * gross value, discounts and surcharges. An unset Data_emissao reads as DateTime.MinValue.
 */
using System;

namespace Tabelas
{
    public class vendas_faturas_
    {
        int venda; 
        int cod_empresa; 
        /// <summary>
        /// Tipo_fatura is a free string, with no list of allowed values.
        /// </summary>
        string tipo_fatura; 
        int cod_fatura;
        int cod_cliente;
        int cod_vendedor;
        DateTime data_emissao;
        /// <summary>
        /// The caller must keep the value fields consistent: with bruto 100.0, descontos 5.0 and
        /// acrescimos 2.0, Vr_liquido should be set to 97.0, and nothing here does it.
        /// </summary>
        Double vr_bruto;
        Double vr_descontos;
        Double vr_acrescimos;
        Double vr_liquido;
        int plano_conto;

        public int Venda
        {
            get { return venda; }
            set { venda = value; }
        }

        public int Cod_empresa
        {
            get { return cod_empresa; }
            set { cod_empresa = value; }
        }

        public string Tipo_fatura
        {
            get { return tipo_fatura; }
            set { tipo_fatura = value; }
        }

        public int Cod_fatura
        {
            get { return cod_fatura; }
            set { cod_fatura = value; }
        }

        public int Cod_cliente
        {
            get { return cod_cliente; }
            set { cod_cliente = value; }
        }

        public int Cod_vendedor
        {
            get { return cod_vendedor; }
            set { cod_vendedor = value; }
        }

        public DateTime Data_emissao
        {
            get { return data_emissao; }
            set { data_emissao = value; }
        }

        public Double Vr_bruto
        {
            get { return vr_bruto; }
            set { vr_bruto = value; }
        }

        public Double Vr_descontos
        {
            get { return vr_descontos; }
            set { vr_descontos = value; }
        }

        public Double Vr_acrescimos
        {
            get { return vr_acrescimos; }
            set { vr_acrescimos = value; }
        }

        public Double Vr_liquido
        {
            get { return vr_liquido; }
            set { vr_liquido = value; }
        }

        public int Plano_conto
        {
            get { return plano_conto; }
            set { plano_conto = value; }
        }
    }
}
