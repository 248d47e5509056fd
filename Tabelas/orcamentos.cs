/*
 * Holds the header of an orcamento. It has codes for company, destinatario, transportadora, seller
 * and nat_operacao, dates, volume and vehicle data, totals per tax, Troco, Status_venda, and
 * recipient name, address, phone and CPF/CNPJ text. Every property is a plain pass-through to a
 * private field, so no total is derived from another field or from the orcamento_itens rows. Unset
 * fields read null, 0 or DateTime.MinValue.
 */
using System;

namespace Tabelas
{
   public class orcamentos
    {
        /// <summary>
        /// Codigo and Orcamento are two separate strings; nothing keeps them equal.
        /// </summary>
        string codigo;

        public string Codigo
        {
            get { return codigo; }
            set { codigo = value; }
        }
        int cod_empresa;

        public int Cod_empresa
        {
            get { return cod_empresa; }
            set { cod_empresa = value; }
        }
        int cod_destinatario;

        public int Cod_destinatario
        {
            get { return cod_destinatario; }
            set { cod_destinatario = value; }
        }
        int cod_transportadora;

        public int Cod_transportadora
        {
            get { return cod_transportadora; }
            set { cod_transportadora = value; }
        }
        int cod_vendedor;

        public int Cod_vendedor
        {
            get { return cod_vendedor; }
            set { cod_vendedor = value; }
        }
        string orcamento;

        public string Orcamento
        {
            get { return orcamento; }
            set { orcamento = value; }
        }
        /// <summary>
        /// Data is a DateTime while Data_hora is a string. Nothing converts or compares the two, so
        /// the string holds whatever format the caller writes.
        /// </summary>
        DateTime data;

        public DateTime Data
        {
            get { return data; }
            set { data = value; }
        }
        string data_hora;

        public string Data_hora
        {
            get { return data_hora; }
            set { data_hora = value; }
        }
        int cod_nat_operacao;

        public int Cod_nat_operacao
        {
            get { return cod_nat_operacao; }
            set { cod_nat_operacao = value; }
        }
        /// <summary>
        /// Volume is text, not a number, so any count in it must be parsed by the reader.
        /// </summary>
        string volume;

        public string Volume
        {
            get { return volume; }
            set { volume = value; }
        }
        string especie;

        public string Especie
        {
            get { return especie; }
            set { especie = value; }
        }
        string marca;

        public string Marca
        {
            get { return marca; }
            set { marca = value; }
        }
        /// <summary>
        /// Header weights are stored values, not sums of the item Pesol and Pesob.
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
        /// Placa and Uf_placa are free strings with no format or length check.
        /// </summary>
        string placa;

        public string Placa
        {
            get { return placa; }
            set { placa = value; }
        }
        string uf_placa;

        public string Uf_placa
        {
            get { return uf_placa; }
            set { uf_placa = value; }
        }
        /// <summary>
        /// Vr_liquido is not computed: with Vr_bruto 250 and Vr_desconto 25 it stays 0 until set,
        /// for example to 225.
        /// </summary>
        double vr_bruto;

        public double Vr_bruto
        {
            get { return vr_bruto; }
            set { vr_bruto = value; }
        }
        double vr_desconto;

        public double Vr_desconto
        {
            get { return vr_desconto; }
            set { vr_desconto = value; }
        }
        double vr_liquido;

        public double Vr_liquido
        {
            get { return vr_liquido; }
            set { vr_liquido = value; }
        }


        /// <summary>
        /// Header tax totals are stored values. Nothing here adds up Icms_valor, Ipi_valor,
        /// Pis_valor or Cofins_valor from the item rows into them.
        /// </summary>
        double vr_base_calc_icms;

        public double Vr_base_calc_icms
        {
            get { return vr_base_calc_icms; }
            set { vr_base_calc_icms = value; }
        }

        double vr_icms;

        public double Vr_icms
        {
            get { return vr_icms; }
            set { vr_icms = value; }
        }

        /// <summary>
        /// Vicmsdeson, Vfcp, Vbcst and Vfcpstret are plain doubles that are set and read
        /// independently.
        /// </summary>
        double vicmsdeson;

        public double Vicmsdeson
        {
            get { return vicmsdeson; }
            set { vicmsdeson = value; }
        }

        double vfcp;

        public double Vfcp
        {
            get { return vfcp; }
            set { vfcp = value; }
        }

        double vbcst;

        public double Vbcst
        {
            get { return vbcst; }
            set { vbcst = value; }
        }

        double vfcpstret;

        public double Vfcpstret
        {
            get { return vfcpstret; }
            set { vfcpstret = value; }
        }


        /// <summary>
        /// Vr_base_calc_st and Vbcst are separate fields; assigning one leaves the other unchanged.
        /// </summary>
        double vr_base_calc_st;

        public double Vr_base_calc_st
        {
            get { return vr_base_calc_st; }
            set { vr_base_calc_st = value; }
        }
        double vr_aprox_tributo;

        public double Vr_aprox_tributo
        {
            get { return vr_aprox_tributo; }
            set { vr_aprox_tributo = value; }
        }
        double vr_frete;

        public double Vr_frete
        {
            get { return vr_frete; }
            set { vr_frete = value; }
        }
        double vr_seguro;

        public double Vr_seguro
        {
            get { return vr_seguro; }
            set { vr_seguro = value; }
        }
        /// <summary>
        /// Header-level amount, separate from the per-line Outros values in orcamento_itens.
        /// </summary>
        double vr_outras_dispesas;

        public double Vr_outras_dispesas
        {
            get { return vr_outras_dispesas; }
            set { vr_outras_dispesas = value; }
        }
        double vr_ipi;

        public double Vr_ipi
        {
            get { return vr_ipi; }
            set { vr_ipi = value; }
        }
        /// <summary>
        /// Troco is stored, not derived from the orcamento_formas_pagto totals and Vr_liquido.
        /// </summary>
        double troco;

        public double Troco
        {
            get { return troco; }
            set { troco = value; }
        }
        /// <summary>
        /// A stored count: adding or removing orcamento_itens rows does not change it.
        /// </summary>
        int nr_itens;

        public int Nr_itens
        {
            get { return nr_itens; }
            set { nr_itens = value; }
        }
        double vr_base_calc_ipi;

        public double Vr_base_calc_ipi
        {
            get { return vr_base_calc_ipi; }
            set { vr_base_calc_ipi = value; }
        }
        double vr_base_calc_pis;

        public double Vr_base_calc_pis
        {
            get { return vr_base_calc_pis; }
            set { vr_base_calc_pis = value; }
        }
        double vr_pis;

        public double Vr_pis
        {
            get { return vr_pis; }
            set { vr_pis = value; }
        }
        double vr_base_calc_cofins;

        public double Vr_base_calc_cofins
        {
            get { return vr_base_calc_cofins; }
            set { vr_base_calc_cofins = value; }
        }
        double vr_cofins;

        public double Vr_cofins
        {
            get { return vr_cofins; }
            set { vr_cofins = value; }
        }
        /// <summary>
        /// Free text with no enforced set of values; null until assigned.
        /// </summary>
        string status_venda;

        public string Status_venda
        {
            get { return status_venda; }
            set { status_venda = value; }
        }
        /// <summary>
        /// Any int is accepted, and 0 is the unset value as well as a possible real code.
        /// </summary>
        int modfrete;

        public int Modfrete
        {
            get { return modfrete; }
            set { modfrete = value; }
        }
        int cod_pdv_mov;

        public int Cod_pdv_mov
        {
            get { return cod_pdv_mov; }
            set { cod_pdv_mov = value; }
        }
        /// <summary>
        /// The Dest_ fields are held on the header independently of Cod_destinatario, so changing
        /// one does not update the others.
        /// </summary>
        string dest_nome_clie;

        public string Dest_nome_clie
        {
            get { return dest_nome_clie; }
            set { dest_nome_clie = value; }
        }
        string dest_ender;

        public string Dest_ender
        {
            get { return dest_ender; }
            set { dest_ender = value; }
        }
        string dest_fone;

        public string Dest_fone
        {
            get { return dest_fone; }
            set { dest_fone = value; }
        }
        string dest_cpf_cnpj;

        public string Dest_cpf_cnpj
        {
            get { return dest_cpf_cnpj; }
            set { dest_cpf_cnpj = value; }
        }


    }
}
