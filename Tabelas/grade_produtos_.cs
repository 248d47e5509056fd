/*
 * Holds one product grid or variant row as plain data, with each private field behind a
 * pass-through property. Cod_produto is a string, matching the type of the product Codigo, but the
 * class keeps no object link, and any lookup is done elsewhere. The prices, stock levels and
 * limits are independent Doubles, and the class never checks them against each other.
 */
using System;

namespace Tabelas
{
    public class grade_produtos_
    {
        int codigo;
        /// <summary>
        /// Cod_produto must match a product's string Codigo exactly, and case or padding
        /// differences count as different values.
        /// </summary>
        string cod_produto;
        string codigo_grade;
        /// <summary>
        /// Cod_und and Unidade are both stored; changing the code does not change the text, or the
        /// reverse.
        /// </summary>
        int cod_und;
        string unidade;
        string ean;
        /// <summary>
        /// The four price fields are separate values, and nothing orders them or derives one from
        /// another.
        /// </summary>
        Double vr_custo;
        Double vr_real;
        Double vr_prazo;
        Double vr_vista;
        /// <summary>
        /// Estoque is a Double, so fractional quantities such as 2.5 fit, and nothing keeps it
        /// between Est_minimo and Est_maximo.
        /// </summary>
        Double estoque;
        Double est_maximo;
        Double est_minimo;
        string identificador;
        string referencia;
        /// <summary>
        /// Balanca, Dias and Ativo are ints with no range or flag check.
        /// </summary>
        int balanca;
        int dias;
        string informacao;
        int ativo;

        #region propriedades
        public int Codigo
        {
            get { return codigo; }
            set { codigo = value; }
        }

        public string Cod_produto
        {
            get { return cod_produto; }
            set { cod_produto = value; }
        }

        public string Codigo_grade
        {
            get { return codigo_grade; }
            set { codigo_grade = value; }
        }

        public int Cod_und
        {
            get { return cod_und; }
            set { cod_und = value; }
        }

        public string Unidade
        {
            get { return unidade; }
            set { unidade = value; }
        }

        public string Ean
        {
            get { return ean; }
            set { ean = value; }
        }

        public Double Vr_custo
        {
            get { return vr_custo; }
            set { vr_custo = value; }
        }

        public Double Vr_real
        {
            get { return vr_real; }
            set { vr_real = value; }
        }

        public Double Vr_prazo
        {
            get { return vr_prazo; }
            set { vr_prazo = value; }
        }

        public Double Vr_vista
        {
            get { return vr_vista; }
            set { vr_vista = value; }
        }

        public Double Estoque
        {
            get { return estoque; }
            set { estoque = value; }
        }

        public Double Est_maximo
        {
            get { return est_maximo; }
            set { est_maximo = value; }
        }

        public Double Est_minimo
        {
            get { return est_minimo; }
            set { est_minimo = value; }
        }

        public string Identificador
        {
            get { return identificador; }
            set { identificador = value; }
        }

        public string Referencia
        {
            get { return referencia; }
            set { referencia = value; }
        }

        public int Balanca
        {
            get { return balanca; }
            set { balanca = value; }
        }

        public int Dias
        {
            get { return dias; }
            set { dias = value; }
        }

        public string Informacao
        {
            get { return informacao; }
            set { informacao = value; }
        }

        public int Ativo
        {
            get { return ativo; }
            set { ativo = value; }
        }
        #endregion
    }
}
