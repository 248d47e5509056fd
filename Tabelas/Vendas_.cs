/*
 * Holds one sale header as plain data: private fields are exposed through get/set properties that
 * store and return values without any logic. Totals, tax amounts and the item count are stored
 * figures, not sums computed from item or payment records. The recipient's name, address, phone
 * and document number are kept as copied strings next to the numeric Cod_destinatario, so the two
 * can drift apart if only one is updated.
 */
using System;

namespace Tabelas
{
    /// <summary>
    /// Related values here are never derived from one another, so whoever fills the object must set
    /// each one consistently.
    /// </summary>
    public class Vendas_
    {
        /// <summary>
        /// Codigo is a string while Venda is an int; they are separate members, and assigning one
        /// leaves the other unchanged.
        /// </summary>
        string codigo;
        int cod_empresa;
        int cod_destinatario;
        int cod_transportadora;
        int cod_vendedor;
        int venda;
        /// <summary>
        /// Data (a DateTime) and Data_hora (a string) are stored independently; setting Data does
        /// not format or update Data_hora.
        /// </summary>
        DateTime data;
        string data_hora;
        int cod_nat_operacao;
        string volume;
        string especie;
        string marca;
        Double pesol;
        Double pesob;
        string placa;
        string uf_placa;
        /// <summary>
        /// Vr_bruto, Vr_desconto and Vr_liquido are each stored as given: with bruto 100.0 and
        /// desconto 10.0, Vr_liquido still reads 0 until it is assigned 90.0 itself.
        /// </summary>
        Double vr_bruto;
        Double vr_desconto;
        Double vr_liquido;
        /// <summary>
        /// Each tax base and tax amount pair is kept separately, with no rate applied here, so a
        /// base of 200.0 does not produce any Vr_icms value by itself.
        /// </summary>
        Double vr_base_calc_icms;
        Double vr_icms;
        Double vicmsdeson;
        Double vfcp;
        Double vbcst;
        Double vfcpstret;
        Double vr_base_calc_st;
        Double vr_aprox_tributo;
        Double vr_frete;
        Double vr_seguro;
        /// <summary>
        /// The misspelling in the name vr_outras_dispesas is part of the public property name, so
        /// any mapping by name must use it as written.
        /// </summary>
        Double vr_outras_dispesas;
        Double vr_ipi;
        /// <summary>
        /// Troco is stored, not derived from payment totals, and can hold any Double, including a
        /// negative value.
        /// </summary>
        Double troco;
        /// <summary>
        /// Nr_itens is a stored count, not tied to any item collection, so it must be updated
        /// whenever items are added or removed.
        /// </summary>
        int nr_itens;
        Double vr_base_calc_ipi;
        Double vr_base_calc_pis;
        Double vr_pis;
        Double vr_base_calc_cofins;
        Double vr_cofins;
        /// <summary>
        /// Status_venda is a free string, and no set of allowed states is enforced.
        /// </summary>
        string status_venda;
        /// <summary>
        /// Modfrete is an int with no range check.
        /// </summary>
        int modfrete;
        int cod_pdv_mov;
        /// <summary>
        /// The dest_ strings hold recipient data directly on the sale, so they keep whatever was
        /// copied in even if the customer record changes later.
        /// </summary>
        string dest_nome_clie;
        string dest_ender;
        string dest_fone;
        string dest_cpf_cnpj;

        #region propriedades
        public string Codigo
        {
            get { return codigo; }
            set { codigo = value; }
        }

        public int Cod_empresa
        {
            get { return cod_empresa; }
            set { cod_empresa = value; }
        }

        public int Cod_destinatario
        {
            get { return cod_destinatario; }
            set { cod_destinatario = value; }
        }

        public int Cod_transportadora
        {
            get { return cod_transportadora; }
            set { cod_transportadora = value; }
        }

        public int Cod_vendedor
        {
            get { return cod_vendedor; }
            set { cod_vendedor = value; }
        }

        public int Venda
        {
            get { return venda; }
            set { venda = value; }
        }

        public DateTime Data
        {
            get { return data; }
            set { data = value; }
        }

        public string Data_hora
        {
            get { return data_hora; }
            set { data_hora = value; }
        }

        public int Cod_nat_operacao
        {
            get { return cod_nat_operacao; }
            set { cod_nat_operacao = value; }
        }

        public string Volume
        {
            get { return volume; }
            set { volume = value; }
        }

        public string Especie
        {
            get { return especie; }
            set { especie = value; }
        }

        public string Marca
        {
            get { return marca; }
            set { marca = value; }
        }

        public Double Pesol
        {
            get { return pesol; }
            set { pesol = value; }
        }

        public Double Pesob
        {
            get { return pesob; }
            set { pesob = value; }
        }

        public string Placa
        {
            get { return placa; }
            set { placa = value; }
        }

        public string Uf_placa
        {
            get { return uf_placa; }
            set { uf_placa = value; }
        }

        public Double Vr_bruto
        {
            get { return vr_bruto; }
            set { vr_bruto = value; }
        }

        public Double Vr_desconto
        {
            get { return vr_desconto; }
            set { vr_desconto = value; }
        }

        public Double Vr_liquido
        {
            get { return vr_liquido; }
            set { vr_liquido = value; }
        }

        public Double Vr_base_calc_icms
        {
            get { return vr_base_calc_icms; }
            set { vr_base_calc_icms = value; }
        }

        public Double Vr_icms
        {
            get { return vr_icms; }
            set { vr_icms = value; }
        }

        public Double Vicmsdeson
        {
            get { return vicmsdeson; }
            set { vicmsdeson = value; }
        }

        public Double Vfcp
        {
            get { return vfcp; }
            set { vfcp = value; }
        }

        public Double Vbcst
        {
            get { return vbcst; }
            set { vbcst = value; }
        }

        public Double Vfcpstret
        {
            get { return vfcpstret; }
            set { vfcpstret = value; }
        }

        public Double Vr_base_calc_st
        {
            get { return vr_base_calc_st; }
            set { vr_base_calc_st = value; }
        }

        public Double Vr_aprox_tributo
        {
            get { return vr_aprox_tributo; }
            set { vr_aprox_tributo = value; }
        }

        public Double Vr_frete
        {
            get { return vr_frete; }
            set { vr_frete = value; }
        }

        public Double Vr_seguro
        {
            get { return vr_seguro; }
            set { vr_seguro = value; }
        }

        public Double Vr_outras_dispesas
        {
            get { return vr_outras_dispesas; }
            set { vr_outras_dispesas = value; }
        }

        public Double Vr_ipi
        {
            get { return vr_ipi; }
            set { vr_ipi = value; }
        }

        public Double Troco
        {
            get { return troco; }
            set { troco = value; }
        }

        public int Nr_itens
        {
            get { return nr_itens; }
            set { nr_itens = value; }
        }

        public Double Vr_base_calc_ipi
        {
            get { return vr_base_calc_ipi; }
            set { vr_base_calc_ipi = value; }
        }

        public Double Vr_base_calc_pis
        {
            get { return vr_base_calc_pis; }
            set { vr_base_calc_pis = value; }
        }

        public Double Vr_pis
        {
            get { return vr_pis; }
            set { vr_pis = value; }
        }

        public Double Vr_base_calc_cofins
        {
            get { return vr_base_calc_cofins; }
            set { vr_base_calc_cofins = value; }
        }

        public Double Vr_cofins
        {
            get { return vr_cofins; }
            set { vr_cofins = value; }
        }

        public string Status_venda
        {
            get { return status_venda; }
            set { status_venda = value; }
        }

        public int Modfrete
        {
            get { return modfrete; }
            set { modfrete = value; }
        }

        public int Cod_pdv_mov
        {
            get { return cod_pdv_mov; }
            set { cod_pdv_mov = value; }
        }

        public string Dest_nome_clie
        {
            get { return dest_nome_clie; }
            set { dest_nome_clie = value; }
        }

        public string Dest_ender
        {
            get { return dest_ender; }
            set { dest_ender = value; }
        }

        public string Dest_fone
        {
            get { return dest_fone; }
            set { dest_fone = value; }
        }

        public string Dest_cpf_cnpj
        {
            get { return dest_cpf_cnpj; }
            set { dest_cpf_cnpj = value; }
        }


        #endregion
    }
}
