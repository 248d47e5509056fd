/*
 * Holds one Notas_ record as a mutable bag of values. Each public property reads and writes its
 * private backing field with no checks, conversion or side effects. No member computes anything,
 * so keeping the fields consistent with each other is up to the code that fills the object. Unset
 * fields keep the language defaults: null for strings, 0 for numbers and DateTime.MinValue for
 * dates.
 */
using System;

namespace Tabelas
{
    public class Notas_
    {
        /// <summary>
        /// Declared long, unlike the int code fields, so values above int.MaxValue (2147483647)
        /// still fit.
        /// </summary>
        long cod_sequencia;

        public long Cod_sequencia
        {
            get { return cod_sequencia; }
            set { cod_sequencia = value; }
        }
        int cod_empresa;

        public int Cod_empresa
        {
            get { return cod_empresa; }
            set { cod_empresa = value; }
        }
        string acao;

        public string Acao
        {
            get { return acao; }
            set { acao = value; }
        }
        string nat_operacao;

        public string Nat_operacao
        {
            get { return nat_operacao; }
            set { nat_operacao = value; }
        }
        /// <summary>
        /// Data and Hora are two independent DateTime values. Nothing here merges them, and each
        /// keeps whatever date and time parts the caller assigned.
        /// </summary>
        DateTime data;

        public DateTime Data
        {
            get { return data; }
            set { data = value; }
        }
        DateTime hora;

        public DateTime Hora
        {
            get { return hora; }
            set { hora = value; }
        }
        int cod_ordem;

        public int Cod_ordem
        {
            get { return cod_ordem; }
            set { cod_ordem = value; }
        }
        /// <summary>
        /// Kept as a string, so leading zeros and any punctuation in the value survive exactly as
        /// given, which a numeric type would not preserve.
        /// </summary>
        string cpf_cnpj;

        public string Cpf_cnpj
        {
            get { return cpf_cnpj; }
            set { cpf_cnpj = value; }
        }
        /// <summary>
        /// A long like Cod_sequencia, so it can exceed the int range of the other code fields.
        /// </summary>
        long id_consulta;

        public long Id_consulta
        {
            get { return id_consulta; }
            set { id_consulta = value; }
        }
        /// <summary>
        /// A string, so a long all-digit value keeps its leading zeros and is never limited by a
        /// numeric type's range.
        /// </summary>
        string chave_acesso;

        public string Chave_acesso
        {
            get { return chave_acesso; }
            set { chave_acesso = value; }
        }
        string protocolo;

        public string Protocolo
        {
            get { return protocolo; }
            set { protocolo = value; }
        }
        string serie;

        public string Serie
        {
            get { return serie; }
            set { serie = value; }
        }
        /// <summary>
        /// Free text with no fixed set of values; any string, including null, is accepted.
        /// </summary>
        string situacao;

        public string Situacao
        {
            get { return situacao; }
            set { situacao = value; }
        }
        string vendas;

        public string Vendas
        {
            get { return vendas; }
            set { vendas = value; }
        }
        /// <summary>
        /// Motvo is a separate field from Motivo_cancelamento; setting one never changes the other.
        /// </summary>
        string motvo;

        public string Motvo
        {
            get { return motvo; }
            set { motvo = value; }
        }
        int cod_clie;

        public int Cod_clie
        {
            get { return cod_clie; }
            set { cod_clie = value; }
        }
        /// <summary>
        /// Held as long, so a value such as 3000000000 is stored whole where an int would overflow.
        /// </summary>
        long nr_nota;

        public long Nr_nota
        {
            get { return nr_nota; }
            set { nr_nota = value; }
        }
        string tipo_doc;

        public string Tipo_doc
        {
            get { return tipo_doc; }
            set { tipo_doc = value; }
        }
        string ambiente;

        public string Ambiente
        {
            get { return ambiente; }
            set { ambiente = value; }
        }
        string uf;

        public string Uf
        {
            get { return uf; }
            set { uf = value; }
        }
        /// <summary>
        /// The cancellation fields are independent of Data, Hora and Protocolo. Filling them does
        /// not alter Situacao or any other field, and unset cancellation dates stay
        /// DateTime.MinValue.
        /// </summary>
        string motivo_cancelamento;

        public string Motivo_cancelamento
        {
            get { return motivo_cancelamento; }
            set { motivo_cancelamento = value; }
        }
        DateTime data_cancelamento;

        public DateTime Data_cancelamento
        {
            get { return data_cancelamento; }
            set { data_cancelamento = value; }
        }
        /// <summary>
        /// Like Hora, this is a full DateTime. Only its time part carries meaning if callers follow
        /// the Data/Hora split, but nothing enforces that.
        /// </summary>
        DateTime hora_cancelamento;

        public DateTime Hora_cancelamento
        {
            get { return hora_cancelamento; }
            set { hora_cancelamento = value; }
        }
        string protocolo_cancelamento;

        public string Protocolo_cancelamento
        {
            get { return protocolo_cancelamento; }
            set { protocolo_cancelamento = value; }
        }
    }
}
