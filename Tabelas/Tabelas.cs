/*
 * Defines ten mutable classes in the Tabelas namespace whose only job is to carry values: each
 * public property's getter returns, and its setter overwrites, one private field, with no checks,
 * conversion, events or derived values. None of the classes declares a constructor or method, so
 * instances come from the default constructor and are filled by assigning properties in any order.
 * The classes share no state. Field names such as Venda, Cod_empresa and Codigo recur across
 * several of them, which is the only link the code shows, and nothing here makes those values
 * match. Because they are reference types, every holder of an instance sees later property
 * changes.
 */
using System;

namespace Tabelas
{
    /// <summary>
    /// VENDAS_ITENS
    /// </summary>
    public class vendas_itens_
    {
        /// <summary>
        /// These members pair an underscore field with a property spelled like the field minus the
        /// underscore, mostly lower case, while the later members pair a lower-case field with a
        /// capitalised property. C# names are case-sensitive, so any case-sensitive lookup by name
        /// must use the exact spelling: tipo, not Tipo.
        /// </summary>
        private int _tipo;
        public int tipo
        {
            get { return _tipo; }
            set { _tipo = value; }
        }
        /// <summary>
        /// vr_total_vnd is independent of Total and Vr_total_trib. Setting one never changes the
        /// others, so a caller that needs them to agree must assign each one itself.
        /// </summary>
        private double _vr_total_vnd;
        public double vr_total_vnd
        {
            get { return _vr_total_vnd; }
            set { _vr_total_vnd = value; }
        }
        private double _preco_custo;
        /// <summary>
        /// The only all-capitals property name in the class, backed by _preco_custo. Case-sensitive
        /// name matching must use PRECO_CUSTO exactly, and it defaults to 0.0 until assigned.
        /// </summary>
        public double PRECO_CUSTO
        {
            get { return _preco_custo; }
            set { _preco_custo = value; }
        }
        private int _cod_grupo;
        public int cod_grupo
        {
            get { return _cod_grupo; }
            set { _cod_grupo = value; }
        }
        private int _tecnico;
        public int tecnico
        {
            get { return _tecnico; }
            set { _tecnico = value; }
        }
        /// <summary>
        /// Stored as text, unlike the numeric Icms_cst and Icms_origem, so comparisons against it
        /// are string comparisons. A value of "102" will not equal the int 102 without an explicit
        /// conversion. It is null until set.
        /// </summary>
        private string _icms_icmssn;
        public string icms_icmssn
        {
            get { return _icms_icmssn; }
            set { _icms_icmssn = value; }
        }
        #region Model

        /// <summary>
        /// Until assigned, the fields below take the C# defaults: 0 for int, 0.0 for double, null
        /// for string and DateTime.MinValue for DateTime. A freshly created instance therefore
        /// reports Obs as null and Quantidade as 0 rather than throwing.
        /// </summary>
        private string obs;
        private int codigo;
        private int itens;
        private int venda;
        private int cod_produto;
        private int cod_grade;
        private string grade;
        private string ean;
        private string descricao_produto;
        private string descricao_fiscal;
        private string ncm;
        private string cfop;
        private string unidade;
        /// <summary>
        /// Quantidade, Valor and Total are stored separately and never recomputed. After Quantidade
        /// = 2 and Valor = 5.5, Total stays at whatever it last held (0.0 on a new instance) until
        /// a caller assigns 11 itself.
        /// </summary>
        private double quantidade;
        /// <summary>
        /// Monetary amounts here are binary double values, so decimal fractions are not exact. For
        /// example, 0.1 + 0.2 yields 0.30000000000000004, which means sums compared for equality or
        /// printed without rounding can differ in the last digits.
        /// </summary>
        private double valor;
        private double total;
        /// <summary>
        /// Desconto, Frete and Outros accept any double, including negative values, NaN and
        /// infinity. Any rule on how they combine with Total lives outside this class.
        /// </summary>
        private double desconto;
        private double frete;
        private double outros;
        private double vr_total_trib;
        private int icms_origem;
        private int icms_cst;
        /// <summary>
        /// The ICMS base, percentage and value are three independent fields. With a base of 100 and
        /// Icms_percentual 18, Icms_valor remains 0 until assigned. Nothing here fixes whether a
        /// percentage is stored as 18 or as 0.18.
        /// </summary>
        private double icms_vr_base_calculo;
        private double icms_percentual;
        private double icms_valor;
        /// <summary>
        /// Ipi_cst and the other CST codes are plain ints with no range check. Any integer,
        /// including 0 or a negative number, is accepted and returned unchanged.
        /// </summary>
        private int ipi_cst;
        private double ipi_vr_base_calculo;
        private double ipi_percentual;
        private double ipi_valor;
        /// <summary>
        /// The PIS and COFINS groups follow the same pattern as ICMS and IPI: a code, a base, a
        /// percentage and a value, all set and read independently. None of them is computed from
        /// the others.
        /// </summary>
        private int pis_cst;
        private double pis_vr_base_calculo;
        private double pis_percentual;
        private double pis_valor;
        private int cofins_cst;
        private double cofins_vr_base_calculo;
        private double cofins_percentual;
        private double cofins_valor;
        /// <summary>
        /// Pesol and Pesob are separate doubles with no relation enforced between them. Either can
        /// exceed the other or be left at 0.0.
        /// </summary>
        private double pesol;
        private double pesob;
        /// <summary>
        /// Cod_lote, Nr_lote and Quant_lote are unrelated to Quantidade. Setting a lot quantity
        /// does not change the item quantity, and an empty lot is just the defaults 0, null and
        /// 0.0.
        /// </summary>
        private int cod_lote;
        private string nr_lote;
        private double quant_lote;
        /// <summary>
        /// Dt_fab and Dt_val are non-nullable DateTime values, so "no date" cannot be null. An
        /// unset date reads as DateTime.MinValue, and callers testing for a missing date must
        /// compare against that value.
        /// </summary>
        private DateTime dt_fab;
        private DateTime dt_val;
        public string Obs
        {
            set { obs = value; }
            get { return obs; }
        }
        public int Codigo
        {
            set { codigo = value; }
            get { return codigo; }
        }
        public int Itens
        {
            // Itens is an int here, while the same-named property in entrada_manual_itens_ is a
            // string. Moving a value between the two classes needs an explicit conversion.
            set { itens = value; }
            get { return itens; }
        }
        public int Venda
        {
            set { venda = value; }
            get { return venda; }
        }
        public int Cod_produto
        {
            set { cod_produto = value; }
            get { return cod_produto; }
        }
        public int Cod_grade
        {
            set { cod_grade = value; }
            get { return cod_grade; }
        }
        public string Grade
        {
            set { grade = value; }
            get { return grade; }
        }
        public string Ean
        {
            set { ean = value; }
            get { return ean; }
        }
        public string Descricao_produto
        {
            set { descricao_produto = value; }
            get { return descricao_produto; }
        }
        public string Descricao_fiscal
        {
            set { descricao_fiscal = value; }
            get { return descricao_fiscal; }
        }
        public string Ncm
        {
            set { ncm = value; }
            get { return ncm; }
        }
        public string Cfop
        {
            set { cfop = value; }
            get { return cfop; }
        }
        public string Unidade
        {
            set { unidade = value; }
            get { return unidade; }
        }
        public double Quantidade
        {
            set { quantidade = value; }
            get { return quantidade; }
        }
        public double Valor
        {
            set { valor = value; }
            get { return valor; }
        }
        public double Total
        {
            set { total = value; }
            get { return total; }
        }
        public double Desconto
        {
            set { desconto = value; }
            get { return desconto; }
        }
        public double Frete
        {
            set { frete = value; }
            get { return frete; }
        }
        public double Outros
        {
            set { outros = value; }
            get { return outros; }
        }
        public double Vr_total_trib
        {
            set { vr_total_trib = value; }
            get { return vr_total_trib; }
        }
        public int Icms_origem
        {
            set { icms_origem = value; }
            get { return icms_origem; }
        }
        public int Icms_cst
        {
            set { icms_cst = value; }
            get { return icms_cst; }
        }
        public double Icms_vr_base_calculo
        {
            set { icms_vr_base_calculo = value; }
            get { return icms_vr_base_calculo; }
        }
        public double Icms_percentual
        {
            set { icms_percentual = value; }
            get { return icms_percentual; }
        }
        public double Icms_valor
        {
            set { icms_valor = value; }
            get { return icms_valor; }
        }
        public int Ipi_cst
        {
            set { ipi_cst = value; }
            get { return ipi_cst; }
        }
        public double Ipi_vr_base_calculo
        {
            set { ipi_vr_base_calculo = value; }
            get { return ipi_vr_base_calculo; }
        }
        public double Ipi_percentual
        {
            set { ipi_percentual = value; }
            get { return ipi_percentual; }
        }
        public double Ipi_valor
        {
            set { ipi_valor = value; }
            get { return ipi_valor; }
        }
        public int Pis_cst
        {
            set { pis_cst = value; }
            get { return pis_cst; }
        }
        public double Pis_vr_base_calculo
        {
            set { pis_vr_base_calculo = value; }
            get { return pis_vr_base_calculo; }
        }
        public double Pis_percentual
        {
            set { pis_percentual = value; }
            get { return pis_percentual; }
        }
        public double Pis_valor
        {
            set { pis_valor = value; }
            get { return pis_valor; }
        }
        public int Cofins_cst
        {
            set { cofins_cst = value; }
            get { return cofins_cst; }
        }
        public double Cofins_vr_base_calculo
        {
            set { cofins_vr_base_calculo = value; }
            get { return cofins_vr_base_calculo; }
        }
        public double Cofins_percentual
        {
            set { cofins_percentual = value; }
            get { return cofins_percentual; }
        }
        public double Cofins_valor
        {
            set { cofins_valor = value; }
            get { return cofins_valor; }
        }
        public double Pesol
        {
            set { pesol = value; }
            get { return pesol; }
        }
        public double Pesob
        {
            set { pesob = value; }
            get { return pesob; }
        }
        public int Cod_lote
        {
            set { cod_lote = value; }
            get { return cod_lote; }
        }
        public string Nr_lote
        {
            set { nr_lote = value; }
            get { return nr_lote; }
        }
        public double Quant_lote
        {
            set { quant_lote = value; }
            get { return quant_lote; }
        }
        public DateTime Dt_fab
        {
            set { dt_fab = value; }
            get { return dt_fab; }
        }
        public DateTime Dt_val
        {
            set { dt_val = value; }
            get { return dt_val; }
        }
        #endregion Model
    }
}

namespace Tabelas
{
    /// <summary>
    /// VENDAS_PARCELAS
    /// </summary>
    public class vendas_parcelas_
    {
        #region Model

        /// <summary>
        /// Holds installment data keyed by an int Venda, the same type as Venda in vendas_itens_
        /// and vendas_obs_. Cod_parc, by contrast, is a string, so an installment code such as "1"
        /// must be compared as text.
        /// </summary>
        private int venda;
        private int cod_empresa;
        /// <summary>
        /// Tipo_fatura is a string and Cod_fatura an int. They are set separately, and nothing
        /// checks that a given pair exists or is consistent.
        /// </summary>
        private string tipo_fatura;
        private int cod_fatura;
        private string cod_parc;
        private int cod_banco;
        private int cod_banco_seq;
        /// <summary>
        /// Both dates are non-nullable. An installment whose receipt date was never assigned
        /// reports Data_recebimento as DateTime.MinValue, not null, so "not yet received" must be
        /// detected by comparing against that default.
        /// </summary>
        private DateTime data_vencimento;
        private DateTime data_recebimento;
        /// <summary>
        /// Vr_parcela and Vr_baixa are stored apart, and no outstanding balance is derived. For a
        /// parcel of 150 with a baixa of 50, a caller must compute 150 - 50 = 100 itself, and a
        /// baixa larger than the parcel is accepted.
        /// </summary>
        private double vr_parcela;
        private double vr_baixa;
        public int Venda
        {
            set { venda = value; }
            get { return venda; }
        }
        public int Cod_empresa
        {
            set { cod_empresa = value; }
            get { return cod_empresa; }
        }
        public string Tipo_fatura
        {
            set { tipo_fatura = value; }
            get { return tipo_fatura; }
        }
        public int Cod_fatura
        {
            set { cod_fatura = value; }
            get { return cod_fatura; }
        }
        public string Cod_parc
        {
            set { cod_parc = value; }
            get { return cod_parc; }
        }
        public int Cod_banco
        {
            set { cod_banco = value; }
            get { return cod_banco; }
        }
        public int Cod_banco_seq
        {
            set { cod_banco_seq = value; }
            get { return cod_banco_seq; }
        }
        public DateTime Data_vencimento
        {
            set { data_vencimento = value; }
            get { return data_vencimento; }
        }
        public DateTime Data_recebimento
        {
            set { data_recebimento = value; }
            get { return data_recebimento; }
        }
        public double Vr_parcela
        {
            set { vr_parcela = value; }
            get { return vr_parcela; }
        }
        public double Vr_baixa
        {
            set { vr_baixa = value; }
            get { return vr_baixa; }
        }
        #endregion Model
    }
}

namespace Tabelas
{
    /// <summary>
    /// VENDAS_OBS
    /// </summary>
    public class vendas_obs_
    {
        #region Model

        /// <summary>
        /// Three plain members. Obs is null and Data is DateTime.MinValue until assigned, and Venda
        /// uses the same int type as the other classes' Venda so values can be compared directly.
        /// </summary>
        private int venda;
        private string obs;
        private DateTime data;
        public int Venda
        {
            set { venda = value; }
            get { return venda; }
        }
        public string Obs
        {
            set { obs = value; }
            get { return obs; }
        }
        public DateTime Data
        {
            set { data = value; }
            get { return data; }
        }
        #endregion Model
    }
}

namespace Tabelas
{
    /// <summary>
    /// CAIXA_MOVIMENTO
    /// </summary>
    public class caixa_movimento_
    {
        /// <summary>
        /// The only property in this class that starts lower case. Because C# is case-sensitive,
        /// code that looks it up by name must use venda, and _venda is its backing field.
        /// </summary>
        private int _venda;
        public int venda
        {
            get { return _venda; }
            set { _venda = value; }
        }
        #region Model

        private int cod_empresa;
        private int codigo_pv;
        private int cod_sequencia;
        private int cod_pagto;
        /// <summary>
        /// Vr_entrada and Vr_saida are independent, and nothing requires one of them to be zero. A
        /// net movement has to be worked out by the caller, for example 20 in and 5 out gives 15.
        /// </summary>
        private double vr_entrada;
        private string informacao;
        /// <summary>
        /// Cod_operacao and Cod_pagto are unchecked ints, and Informacao is free text that defaults
        /// to null.
        /// </summary>
        private int cod_operacao;
        private double vr_saida;
        public int Cod_empresa
        {
            set { cod_empresa = value; }
            get { return cod_empresa; }
        }
        public int Codigo_pv
        {
            set { codigo_pv = value; }
            get { return codigo_pv; }
        }
        public int Cod_sequencia
        {
            set { cod_sequencia = value; }
            get { return cod_sequencia; }
        }
        public int Cod_pagto
        {
            set { cod_pagto = value; }
            get { return cod_pagto; }
        }
        public double Vr_entrada
        {
            set { vr_entrada = value; }
            get { return vr_entrada; }
        }
        public string Informacao
        {
            set { informacao = value; }
            get { return informacao; }
        }
        public int Cod_operacao
        {
            set { cod_operacao = value; }
            get { return cod_operacao; }
        }
        public double Vr_saida
        {
            set { vr_saida = value; }
            get { return vr_saida; }
        }
        #endregion Model
    }
}

namespace Tabelas
{
    /// <summary>
    /// EMPRESAS
    /// </summary>
    public class empresas_
    {
        #region Model

        /// <summary>
        /// Every identifier, address and contact member in this class is a string, including
        /// Cnpj_cpf, Cep and Cod_munic. No digit-only check, length check or formatting is applied,
        /// so "12345-678" and "12345678" are both stored exactly as given.
        /// </summary>
        private int cod_empresa;
        private string razao_social;
        private string nome_fantasia;
        private string cnpj_cpf;
        private string insc_estadual;
        private string insc_municipal;
        private string endereco;
        private string numero;
        private string complemento;
        private string bairro;
        private string cep;
        private string cod_munic;
        private string telefone_01;
        private string telefone_02;
        private string telefone_03;
        private string fax_01;
        private string fax_02;
        private string email;
        private string site;
        private int cod_grupo;
        /// <summary>
        /// Flag_regime_trib is a bare int with no allowed range enforced here. Any integer assigned
        /// is returned as is, and a new instance reads 0.
        /// </summary>
        private int flag_regime_trib;
        private string cnae;
        private string nome_contador;
        private string cpf_contador;
        private string crc_contador;
        private string cnpj_contador;
        private string cep_contador;
        private string ender_contador;
        private string fone_contador;
        private string email_contador;
        /// <summary>
        /// The spelling contigenci_ is part of the member names and must be used as written. These
        /// two ints are never incremented or checked by this class, and both default to 0.
        /// </summary>
        private int contigenci_nfce_nro;
        private int contigenci_nfce_serie;
        /// <summary>
        /// Cod_pais is an int while Pais is a string, and the two are not kept in step. Note also
        /// that transportadora_ stores its country code as a string, so copying between the classes
        /// needs a conversion.
        /// </summary>
        private int cod_pais;
        private string uf;
        private string cidade;
        private string pais;
        public int Cod_empresa
        {
            set { cod_empresa = value; }
            get { return cod_empresa; }
        }
        public string Razao_social
        {
            set { razao_social = value; }
            get { return razao_social; }
        }
        public string Nome_fantasia
        {
            set { nome_fantasia = value; }
            get { return nome_fantasia; }
        }
        public string Cnpj_cpf
        {
            set { cnpj_cpf = value; }
            get { return cnpj_cpf; }
        }
        public string Insc_estadual
        {
            set { insc_estadual = value; }
            get { return insc_estadual; }
        }
        public string Insc_municipal
        {
            set { insc_municipal = value; }
            get { return insc_municipal; }
        }
        public string Endereco
        {
            set { endereco = value; }
            get { return endereco; }
        }
        public string Numero
        {
            set { numero = value; }
            get { return numero; }
        }
        public string Complemento
        {
            set { complemento = value; }
            get { return complemento; }
        }
        public string Bairro
        {
            set { bairro = value; }
            get { return bairro; }
        }
        public string Cep
        {
            set { cep = value; }
            get { return cep; }
        }
        public string Cod_munic
        {
            set { cod_munic = value; }
            get { return cod_munic; }
        }
        public string Telefone_01
        {
            set { telefone_01 = value; }
            get { return telefone_01; }
        }
        public string Telefone_02
        {
            set { telefone_02 = value; }
            get { return telefone_02; }
        }
        public string Telefone_03
        {
            set { telefone_03 = value; }
            get { return telefone_03; }
        }
        public string Fax_01
        {
            set { fax_01 = value; }
            get { return fax_01; }
        }
        public string Fax_02
        {
            set { fax_02 = value; }
            get { return fax_02; }
        }
        public string Email
        {
            set { email = value; }
            get { return email; }
        }
        public string Site
        {
            set { site = value; }
            get { return site; }
        }
        public int Cod_grupo
        {
            set { cod_grupo = value; }
            get { return cod_grupo; }
        }
        public int Flag_regime_trib
        {
            set { flag_regime_trib = value; }
            get { return flag_regime_trib; }
        }
        public string Cnae
        {
            set { cnae = value; }
            get { return cnae; }
        }
        public string Nome_contador
        {
            set { nome_contador = value; }
            get { return nome_contador; }
        }
        public string Cpf_contador
        {
            set { cpf_contador = value; }
            get { return cpf_contador; }
        }
        public string Crc_contador
        {
            set { crc_contador = value; }
            get { return crc_contador; }
        }
        public string Cnpj_contador
        {
            set { cnpj_contador = value; }
            get { return cnpj_contador; }
        }
        public string Cep_contador
        {
            set { cep_contador = value; }
            get { return cep_contador; }
        }
        public string Ender_contador
        {
            set { ender_contador = value; }
            get { return ender_contador; }
        }
        public string Fone_contador
        {
            set { fone_contador = value; }
            get { return fone_contador; }
        }
        public string Email_contador
        {
            set { email_contador = value; }
            get { return email_contador; }
        }
        public int Contigenci_nfce_nro
        {
            set { contigenci_nfce_nro = value; }
            get { return contigenci_nfce_nro; }
        }
        public int Contigenci_nfce_serie
        {
            set { contigenci_nfce_serie = value; }
            get { return contigenci_nfce_serie; }
        }
        public int Cod_pais
        {
            set { cod_pais = value; }
            get { return cod_pais; }
        }
        public string Uf
        {
            set { uf = value; }
            get { return uf; }
        }
        public string Cidade
        {
            set { cidade = value; }
            get { return cidade; }
        }
        public string Pais
        {
            set { pais = value; }
            get { return pais; }
        }
        #endregion Model
    }
}

namespace Tabelas
{
    /// <summary>
    /// IMPOSTOS
    /// </summary>
    public class impostos_
    {
        #region Model

        /// <summary>
        /// Tax settings are held as a mix of int codes, string CFOP values and double rates. Ativo
        /// is an int rather than a bool, so any integer is accepted, and what counts as active is
        /// decided by callers.
        /// </summary>
        private int codigo;
        private int cod_empresa;
        private string nome;
        /// <summary>
        /// Three string/int pairs (dentro, fora, exporta), each set on its own. Changing
        /// Cfop_dentro leaves Cfop_dentro_seq untouched, so both halves of a pair must be assigned
        /// together when they should agree.
        /// </summary>
        private string cfop_dentro;
        private int cfop_dentro_seq;
        private string cfop_fora;
        private int cfop_fora_seq;
        private string cfop_exporta;
        private int cfop_exporta_seq;
        private int icms_origem;
        private int icms_st;
        /// <summary>
        /// The tipo_calc and _calc members are plain ints that select nothing inside this class.
        /// How each value is interpreted is left entirely to the code that reads them.
        /// </summary>
        private int icms_tipo_calc;
        private int icms_tipo_calc_st;
        private int ipi_st;
        private int ipi_calc;
        private int ipi_tipi;
        private int ipi_cod_enquad;
        private int ipi_classe_enquad;
        /// <summary>
        /// Rates are doubles with no fixed scale or range. 5 and 0.05 are both accepted, and the
        /// class does not indicate which convention callers use.
        /// </summary>
        private double ipi_aliquota;
        private int pis_st;
        private int pis_calc;
        private double pis_aliquota;
        private int cofins_st;
        private int cofins_calc;
        private double cofins_aliquota;
        private int cod_informacoes;
        private int ativo;
        /// <summary>
        /// Stored as a string, while the neighbouring ICMS members are ints or doubles. Icms_aliq
        /// is a separate double from Icms_tipo_calc and is not tied to it.
        /// </summary>
        private string icms_tipo_simp_normal;
        private double icms_aliq;
        public int Codigo
        {
            set { codigo = value; }
            get { return codigo; }
        }
        public int Cod_empresa
        {
            set { cod_empresa = value; }
            get { return cod_empresa; }
        }
        public string Nome
        {
            set { nome = value; }
            get { return nome; }
        }
        public string Cfop_dentro
        {
            set { cfop_dentro = value; }
            get { return cfop_dentro; }
        }
        public int Cfop_dentro_seq
        {
            set { cfop_dentro_seq = value; }
            get { return cfop_dentro_seq; }
        }
        public string Cfop_fora
        {
            set { cfop_fora = value; }
            get { return cfop_fora; }
        }
        public int Cfop_fora_seq
        {
            set { cfop_fora_seq = value; }
            get { return cfop_fora_seq; }
        }
        public string Cfop_exporta
        {
            set { cfop_exporta = value; }
            get { return cfop_exporta; }
        }
        public int Cfop_exporta_seq
        {
            set { cfop_exporta_seq = value; }
            get { return cfop_exporta_seq; }
        }
        public int Icms_origem
        {
            set { icms_origem = value; }
            get { return icms_origem; }
        }
        public int Icms_st
        {
            set { icms_st = value; }
            get { return icms_st; }
        }
        public int Icms_tipo_calc
        {
            set { icms_tipo_calc = value; }
            get { return icms_tipo_calc; }
        }
        public int Icms_tipo_calc_st
        {
            set { icms_tipo_calc_st = value; }
            get { return icms_tipo_calc_st; }
        }
        public int Ipi_st
        {
            set { ipi_st = value; }
            get { return ipi_st; }
        }
        public int Ipi_calc
        {
            set { ipi_calc = value; }
            get { return ipi_calc; }
        }
        public int Ipi_tipi
        {
            set { ipi_tipi = value; }
            get { return ipi_tipi; }
        }
        public int Ipi_cod_enquad
        {
            set { ipi_cod_enquad = value; }
            get { return ipi_cod_enquad; }
        }
        public int Ipi_classe_enquad
        {
            set { ipi_classe_enquad = value; }
            get { return ipi_classe_enquad; }
        }
        public double Ipi_aliquota
        {
            set { ipi_aliquota = value; }
            get { return ipi_aliquota; }
        }
        public int Pis_st
        {
            set { pis_st = value; }
            get { return pis_st; }
        }
        public int Pis_calc
        {
            set { pis_calc = value; }
            get { return pis_calc; }
        }
        public double Pis_aliquota
        {
            set { pis_aliquota = value; }
            get { return pis_aliquota; }
        }
        public int Cofins_st
        {
            set { cofins_st = value; }
            get { return cofins_st; }
        }
        public int Cofins_calc
        {
            set { cofins_calc = value; }
            get { return cofins_calc; }
        }
        public double Cofins_aliquota
        {
            set { cofins_aliquota = value; }
            get { return cofins_aliquota; }
        }
        public int Cod_informacoes
        {
            set { cod_informacoes = value; }
            get { return cod_informacoes; }
        }
        public int Ativo
        {
            set { ativo = value; }
            get { return ativo; }
        }
        public string Icms_tipo_simp_normal
        {
            set { icms_tipo_simp_normal = value; }
            get { return icms_tipo_simp_normal; }
        }
        public double Icms_aliq
        {
            set { icms_aliq = value; }
            get { return icms_aliq; }
        }
        #endregion Model
    }
}

namespace Tabelas
{
    /// <summary>
    /// SERIES_FISCAIS
    /// </summary>
    public class series_fiscais_
    {
        #region Model

        /// <summary>
        /// Fiscal-series settings mixing ints and strings. Tipo_ambiente (string) and Cod_ambiente
        /// (int) coexist as two independent members, so setting one leaves the other at its
        /// default.
        /// </summary>
        private int codigo;
        private int cod_empresa;
        private int serie;
        private int modelo;
        private int orgao_emissor;
        private string fuso_horario;
        private string tipo_ambiente;
        private int tipo_impressao;
        private string versao;
        private string tipo_emissao;
        private int cod_tipo_impressao;
        /// <summary>
        /// Numero_inicial and Ultima_nfe are not related by any check: Ultima_nfe may be lower than
        /// Numero_inicial. Incrementing Ultima_nfe past int.MaxValue (2147483647) wraps to a
        /// negative number in the default unchecked context.
        /// </summary>
        private int numero_inicial;
        /// <summary>
        /// Nr_copias accepts 0 or negative ints. Any lower bound must be applied by the code that
        /// reads it.
        /// </summary>
        private int nr_copias;
        private int impressora_doc;
        private int tipo_nf;
        private int cod_ambiente;
        private int finalidade_nfe;
        private int ultima_nfe;
        public int Codigo
        {
            set { codigo = value; }
            get { return codigo; }
        }
        public int Cod_empresa
        {
            set { cod_empresa = value; }
            get { return cod_empresa; }
        }
        public int Serie
        {
            set { serie = value; }
            get { return serie; }
        }
        public int Modelo
        {
            set { modelo = value; }
            get { return modelo; }
        }
        public int Orgao_emissor
        {
            set { orgao_emissor = value; }
            get { return orgao_emissor; }
        }
        public string Fuso_horario
        {
            set { fuso_horario = value; }
            get { return fuso_horario; }
        }
        public string Tipo_ambiente
        {
            set { tipo_ambiente = value; }
            get { return tipo_ambiente; }
        }
        public int Tipo_impressao
        {
            set { tipo_impressao = value; }
            get { return tipo_impressao; }
        }
        public string Versao
        {
            set { versao = value; }
            get { return versao; }
        }
        public string Tipo_emissao
        {
            set { tipo_emissao = value; }
            get { return tipo_emissao; }
        }
        public int Cod_tipo_impressao
        {
            set { cod_tipo_impressao = value; }
            get { return cod_tipo_impressao; }
        }
        public int Numero_inicial
        {
            set { numero_inicial = value; }
            get { return numero_inicial; }
        }
        public int Nr_copias
        {
            set { nr_copias = value; }
            get { return nr_copias; }
        }
        public int Impressora_doc
        {
            set { impressora_doc = value; }
            get { return impressora_doc; }
        }
        public int Tipo_nf
        {
            set { tipo_nf = value; }
            get { return tipo_nf; }
        }
        public int Cod_ambiente
        {
            set { cod_ambiente = value; }
            get { return cod_ambiente; }
        }
        public int Finalidade_nfe
        {
            set { finalidade_nfe = value; }
            get { return finalidade_nfe; }
        }
        public int Ultima_nfe
        {
            set { ultima_nfe = value; }
            get { return ultima_nfe; }
        }
        #endregion Model
    }
}

namespace Tabelas
{
    /// <summary>
    /// transportadora
    /// </summary>
    public class transportadora_
    {
        #region Model

        /// <summary>
        /// Carrier data where nearly every member is a string. Pessoa, Consufinal, Diferido and
        /// Ehtransp are text rather than bool, so their meaning depends on the exact strings
        /// callers compare against, and each defaults to null.
        /// </summary>
        private int codigo;
        private string razaosocial;
        private string fantasia;
        private string pessoa;
        private string cnpj;
        private string inscest;
        private string endereco;
        private string numero;
        private string bairro;
        /// <summary>
        /// Cep is an int here but a string in empresas_. Parsing "01234" gives 1234, and turning it
        /// back into text yields "1234" unless a padded format such as ToString("D5") is used.
        /// </summary>
        private int cep;
        private string codcidade;
        private string uf;
        private string telefone;
        private string contato;
        private string ramalcontato;
        private string email;
        private string consufinal;
        private string diferido;
        private string ehtransp;
        private string complemento;
        /// <summary>
        /// Codigo_pais is a string, unlike the int Cod_pais in empresas_. Values moved between the
        /// two need int.Parse or ToString.
        /// </summary>
        private string codigo_pais;
        private string obs_doc;
        public int Codigo
        {
            set { codigo = value; }
            get { return codigo; }
        }
        public string Razaosocial
        {
            set { razaosocial = value; }
            get { return razaosocial; }
        }
        public string Fantasia
        {
            set { fantasia = value; }
            get { return fantasia; }
        }
        public string Pessoa
        {
            set { pessoa = value; }
            get { return pessoa; }
        }
        public string Cnpj
        {
            set { cnpj = value; }
            get { return cnpj; }
        }
        public string Inscest
        {
            set { inscest = value; }
            get { return inscest; }
        }
        public string Endereco
        {
            set { endereco = value; }
            get { return endereco; }
        }
        public string Numero
        {
            set { numero = value; }
            get { return numero; }
        }
        public string Bairro
        {
            set { bairro = value; }
            get { return bairro; }
        }
        public int Cep
        {
            set { cep = value; }
            get { return cep; }
        }
        public string Codcidade
        {
            set { codcidade = value; }
            get { return codcidade; }
        }
        public string Uf
        {
            set { uf = value; }
            get { return uf; }
        }
        public string Telefone
        {
            set { telefone = value; }
            get { return telefone; }
        }
        public string Contato
        {
            set { contato = value; }
            get { return contato; }
        }
        public string Ramalcontato
        {
            set { ramalcontato = value; }
            get { return ramalcontato; }
        }
        public string Email
        {
            set { email = value; }
            get { return email; }
        }
        public string Consufinal
        {
            set { consufinal = value; }
            get { return consufinal; }
        }
        public string Diferido
        {
            set { diferido = value; }
            get { return diferido; }
        }
        public string Ehtransp
        {
            set { ehtransp = value; }
            get { return ehtransp; }
        }
        public string Complemento
        {
            set { complemento = value; }
            get { return complemento; }
        }
        public string Codigo_pais
        {
            set { codigo_pais = value; }
            get { return codigo_pais; }
        }
        public string Obs_doc
        {
            set { obs_doc = value; }
            get { return obs_doc; }
        }
        #endregion Model
    }
}

namespace Tabelas
{
    /// <summary>
    /// UNIDADES_MEDIDA
    /// </summary>
    public class unidades_medida_
    {
        #region Model

        /// <summary>
        /// Unit-of-measure data with a numeric conversion factor and a date. Data is non-nullable
        /// and reads DateTime.MinValue when unset.
        /// </summary>
        private int codigo;
        private string unidade;
        private string desc_unidade;
        /// <summary>
        /// Fator_conversao defaults to 0.0 and accepts any double. If a caller divides by it while
        /// it is 0.0, double arithmetic yields infinity (10 / 0.0) or NaN (0 / 0.0) instead of
        /// throwing.
        /// </summary>
        private double fator_conversao;
        private DateTime data;
        public int Codigo
        {
            set { codigo = value; }
            get { return codigo; }
        }
        public string Unidade
        {
            set { unidade = value; }
            get { return unidade; }
        }
        public string Desc_unidade
        {
            set { desc_unidade = value; }
            get { return desc_unidade; }
        }
        public double Fator_conversao
        {
            set { fator_conversao = value; }
            get { return fator_conversao; }
        }
        public DateTime Data
        {
            set { data = value; }
            get { return data; }
        }
        #endregion Model
    }
}

namespace Tabelas
{
    /// <summary>
    /// ENTRADA_MANUAL_ITENS
    /// </summary>
    public class entrada_manual_itens_
    {
        #region Model

        /// <summary>
        /// Cod_seq, Itens and Cod_produto are strings, whereas vendas_itens_ stores Itens and
        /// Cod_produto as ints. Converting with int.Parse throws FormatException on non-numeric or
        /// null text, and int.TryParse avoids the exception.
        /// </summary>
        private string cod_seq;
        private string itens;
        private string cod_produto;
        private string descricao;
        /// <summary>
        /// Qtd, Vr_unit, Vr_venda and Total are four independent doubles. With Qtd 3 and Vr_unit
        /// 2.5, Total stays 0.0 until assigned, and Vr_venda is not derived from Vr_unit.
        /// </summary>
        private double qtd;
        private double vr_unit;
        private double vr_venda;
        private double total;
        public string Cod_seq
        {
            set { cod_seq = value; }
            get { return cod_seq; }
        }
        public string Itens
        {
            set { itens = value; }
            get { return itens; }
        }
        public string Cod_produto
        {
            set { cod_produto = value; }
            get { return cod_produto; }
        }
        public string Descricao
        {
            set { descricao = value; }
            get { return descricao; }
        }
        public double Qtd
        {
            set { qtd = value; }
            get { return qtd; }
        }
        public double Vr_unit
        {
            set { vr_unit = value; }
            get { return vr_unit; }
        }
        public double Vr_venda
        {
            set { vr_venda = value; }
            get { return vr_venda; }
        }
        public double Total
        {
            set { total = value; }
            get { return total; }
        }
        #endregion Model
    }
}
