/*
 * Holds one product record as plain data: private fields sit behind pass-through properties, next
 * to several auto-properties. Nothing is computed, validated or linked to other records, and every
 * value comes back unchanged. An unset DateTime reads as DateTime.MinValue, an unset number as 0
 * and an unset string as null. Two properties use names that differ from their backing fields,
 * which matters when the properties are mapped by name.
 */
using System;

namespace Tabelas
{
    /// <summary>
    /// No member depends on another here: changing one field never recalculates or checks a related
    /// one.
    /// </summary>
    public class Produtos_
    {
        int marca;
        /// <summary>
        /// The product key Codigo is a string here, while most other numeric codes in the class are
        /// ints.
        /// </summary>
        string codigo;
        string descricao;
        string descricao_fiscal;
        string obs_prod;
        /// <summary>
        /// Quantities, weights, percentages and the margin are binary floating-point Doubles, so a
        /// sum such as 0.1 + 0.2 yields 0.30000000000000004; round before comparing or displaying.
        /// </summary>
        Double embalagem;
        string baixa;
        int tabela_preco;
        Double estoq_inicial;
        string aplicacao;
        string localizacao;
        string tipo_mercadoria;
        int envia_palm;
        int flag_servico;
        int flag_desc_adicional;
        int grupo;
        int imposto;
        int grade;
        int subgrupo;
        int ativo;
        int classe;
        int subclasse;
        int departamento;
        Double perc_comissao_vista;
        Double perc_comissao_prazo;
        string codigo_anp;
        string ncm;
        string cest;
        string codigo_fornec;
        string images;
        Double margem;
        Double pesob;
        Double pesol;
        int paranopreco;
        /// <summary>
        /// data stays at DateTime.MinValue until assigned, which callers may need to tell apart
        /// from a real date.
        /// </summary>
        DateTime data;
        int vender_sem_estoque;
        int flag_medica;

        /// <summary>
        /// The cfop_, cst_ and icms_icmssn auto-properties are plain strings with no format check.
        /// </summary>
        public string cfop_d { get; set; }

        public string cfop_f { get; set; }

        public string cst_ent { get; set; }

        public string cst_saida { get; set; }

        public string icms_icmssn { get; set; }

        public int para_no_total { get; set; }

        #region propriedades
        public int Marca
        {
            get { return marca; }
            set { marca = value; }
        }

        public string Codigo
        {
            get { return codigo; }
            set { codigo = value; }
        }

        public string Descricao
        {
            get { return descricao; }
            set { descricao = value; }
        }

        public string Descricao_fiscal
        {
            get { return descricao_fiscal; }
            set { descricao_fiscal = value; }
        }

        public string Obs_prod
        {
            get { return obs_prod; }
            set { obs_prod = value; }
        }

        public Double Embalagem
        {
            get { return embalagem; }
            set { embalagem = value; }
        }

        public string Baixa
        {
            get { return baixa; }
            set { baixa = value; }
        }

        public int Tabela_preco
        {
            get { return tabela_preco; }
            set { tabela_preco = value; }
        }

        public Double Estoq_inicial
        {
            get { return estoq_inicial; }
            set { estoq_inicial = value; }
        }

        public string Aplicacao
        {
            get { return aplicacao; }
            set { aplicacao = value; }
        }

        public string Localizacao
        {
            get { return localizacao; }
            set { localizacao = value; }
        }

        public string Tipo_mercadoria
        {
            get { return tipo_mercadoria; }
            set { tipo_mercadoria = value; }
        }

        public int Envia_palm
        {
            get { return envia_palm; }
            set { envia_palm = value; }
        }

        public int Flag_servico
        {
            get { return flag_servico; }
            set { flag_servico = value; }
        }

        public int Flag_desc_adicional
        {
            get { return flag_desc_adicional; }
            set { flag_desc_adicional = value; }
        }

        public int Grupo
        {
            get { return grupo; }
            set { grupo = value; }
        }

        public int Imposto
        {
            get { return imposto; }
            set { imposto = value; }
        }

        public int Grade
        {
            get { return grade; }
            set { grade = value; }
        }

        public int Subgrupo
        {
            get { return subgrupo; }
            set { subgrupo = value; }
        }

        public int Ativo
        {
            get { return ativo; }
            set { ativo = value; }
        }

        public int Classe
        {
            get { return classe; }
            set { classe = value; }
        }

        public int Subclasse
        {
            get { return subclasse; }
            set { subclasse = value; }
        }

        public int Departamento
        {
            get { return departamento; }
            set { departamento = value; }
        }

        public Double Perc_comissao_vista
        {
            get { return perc_comissao_vista; }
            set { perc_comissao_vista = value; }
        }

        public Double Perc_comissao_prazo
        {
            get { return perc_comissao_prazo; }
            set { perc_comissao_prazo = value; }
        }

        public string Codigo_anp
        {
            get { return codigo_anp; }
            set { codigo_anp = value; }
        }

        public string Ncm
        {
            get { return ncm; }
            set { ncm = value; }
        }

        public string Cest
        {
            get { return cest; }
            set { cest = value; }
        }

        public string Codigo_fornec
        {
            get { return codigo_fornec; }
            set { codigo_fornec = value; }
        }

        /// <summary>
        /// The property name Imagens differs from its backing field images, so code that binds by
        /// name must use Imagens.
        /// </summary>
        public string Imagens
        {
            get { return images; }
            set { images = value; }
        }

        public Double Margem
        {
            get { return margem; }
            set { margem = value; }
        }

        public Double Pesob
        {
            get { return pesob; }
            set { pesob = value; }
        }

        public Double Pesol
        {
            get { return pesol; }
            set { pesol = value; }
        }

        public int Paranopreco
        {
            get { return paranopreco; }
            set { paranopreco = value; }
        }

        public DateTime Data
        {
            get { return data; }
            set { data = value; }
        }

        /// <summary>
        /// Intvender_sem_estoque is the public name for the field vender_sem_estoque; the property
        /// name carries an extra "Int" prefix that the field lacks.
        /// </summary>
        public int Intvender_sem_estoque
        {
            get { return vender_sem_estoque;}
            set { vender_sem_estoque = value; }
        }

        /// <summary>
        /// Flag_medica is an int like the other flag members, and nothing here restricts it to 0 or
        /// 1.
        /// </summary>
        public int Flag_medica
        {
            get { return flag_medica; }
            set { flag_medica = value; }
        }

        #endregion

        /// <summary>
        /// Flag_tipo and data_validade_prod are auto-properties with no explicit field;
        /// data_validade_prod also defaults to DateTime.MinValue.
        /// </summary>
        public int Flag_tipo { get; set; }

        public DateTime data_validade_prod { get; set; }
    }
}
