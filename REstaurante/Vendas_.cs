/*
 * Adds one line to an existing sale in PostgreSQL. A caller fills the sale, product, variant,
 * quantity and note properties on a Vendas_ and passes it to venda, which does its work on a
 * background task. venda picks the next item number, checks that the product has an active variant
 * with the given code, and reads the product and variant row. It then builds a
 * Tabelas.vendas_itens_ from that row and writes it with one INSERT. vr_aprox_tribut supplies the
 * approximate tax amount from the ibpt table, and texto_sql doubles quotes in each text value
 * placed inside an SQL literal.
 */
using System;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Threading.Tasks;
using Xamarin.Forms;

namespace REstaurante
{
    /// <summary>
    /// Instances carry the line to add, but venda reads the sale, product and quantity from its
    /// argument and the department from the instance it is called on, so both need filling when
    /// they differ.
    /// </summary>
    public class Vendas_
    {
        /// <summary>
        /// Only the company code is stored here; every other property is left for the caller to set
        /// before venda runs.
        /// </summary>
        public Vendas_(int cod_empresa)
        {
            cod_empresa_ = cod_empresa;
        }

        public int cod_venda { get; set; }

        
        public string cod_produto { get; set; }
        

        public string cod_grade { get; set; }

        public double quantidade_ { get; set; }

        private int cod_empresa_ { get; set; }

        public int cod_departamento { get; set; }

        public string observacao { get; set; }

        /// <summary>
        /// Doubles each single quote so the text can sit inside a quoted SQL literal, turning
        /// d'água into d''água. A null input returns null, which string concatenation then adds as
        /// empty text.
        /// </summary>
        private static string texto_sql(string valor)
        {
            return valor?.Replace("'", "''");
        }

        /// <summary>
        /// Asks the database for valor times the federal rate over 100 plus valor times the state
        /// rate over 100, taken from the ibpt row of the given NCM. The value's default text has
        /// any comma replaced by a dot, so 15.5 printed as "15,5" under a comma culture still
        /// reaches SQL as 15.5. With rates 13.45 and 18, that value gives 2.08475 + 2.79 = 4.87475.
        /// </summary>
        private static Task<double> vr_aprox_tribut(string ncm, double valor)
        {
            return Task.Run(() =>
            {
                return conexao_postgres.retornar_valor("select ( " + valor.ToString().Replace(",", ".") + " * aliq_nac_federal /100) + ( " + valor.ToString().Replace(",", ".") + " * aliq_estadual /100 ) from ibpt   where ncm = '" + texto_sql(ncm) + "'").Result;
            });
        }


      




        /// <summary>
        /// Returns a status text instead of throwing. It is "Enviado com Sucesso!" after a
        /// successful INSERT, the database error followed by " &gt; " and the whole command after a
        /// failed one, "Produto não localizado" when the check finds no active variant, or the
        /// message of any exception raised inside the try. When several rows come back, each one is
        /// inserted and the text from the last one is returned.
        /// </summary>
        public Task<string> venda(Vendas_ venda)
        {
                return Task.Run(() =>
                {
                    // The next item number is one past the highest already stored for this sale,
                    // or 1 when the sale has no items yet; items 1 to 3 give 4. It is read once,
                    // before the product check and the loop.
                    int proximo_item = conexao_postgres.retornar_count("select case when max(itens) is null then 1 else max(itens)+1 end from vendas_itens where venda = "+venda.cod_venda.ToString()).Result;
                    string ret = null;
                    
                        // Confirms the active product and variant pair exists before the detail
                        // query, so an inactive variant is "Produto não localizado".
                        if (conexao_postgres.retornar_count("select count(*) from produtos join grade_produtos on produtos.codigo = grade_produtos.cod_produto  where produtos.codigo = '" + texto_sql(venda.cod_produto) + "' and grade_produtos.ativo = 1 and grade_produtos.codigo = '" + texto_sql(venda.cod_grade) + "'").Result > 0)
                        {
                            try
                            {
                                foreach (DataRow item in conexao_postgres.consulta("select produtos.codigo,produtos.descricao, produtos.descricao_fiscal,produtos.obs_prod, produtos.grupo, produtos.embalagem,produtos.estoq_inicial,produtos.aplicacao,produtos.localizacao,produtos.perc_comissao_vista,produtos.perc_comissao_prazo,produtos.codigo_anp,produtos.ncm,produtos.cest,produtos.cst_saida,produtos.icms_icmssn,produtos.codigo_fornec,produtos.cfop_d, produtos.margem ,produtos.pesob, produtos.pesol, produtos.paranopreco, grade_produtos.codigo cod_grad,grade_produtos.cod_produto, grade_produtos.codigo_grade grade, grade_produtos.cod_und,grade_produtos.unidade,grade_produtos.ean,grade_produtos.vr_custo,grade_produtos.vr_real,grade_produtos.vr_prazo,case when grade_produtos.dt_promocao >= current_date then grade_produtos.vr_promocao else  grade_produtos.vr_vista end vr_vista,grade_produtos.estoque,grade_produtos.est_maximo,grade_produtos.est_minimo, grade_produtos.identificador,grade_produtos.referencia,grade_produtos.balanca,grade_produtos.dias,grade_produtos.informacao, produtos.vender_sem_estoque,produtos.flag_medica ,produtos.flag_tipo from produtos join grade_produtos on produtos.codigo = cast(grade_produtos.cod_produto as character varying) where produtos.codigo = '" + texto_sql(venda.cod_produto) + "' and grade_produtos.ativo = 1  and grade_produtos.codigo = '" + texto_sql(venda.cod_grade) + "'").Result.Rows)
                                {
                                    Tabelas.vendas_itens_ _vendas_itens = new Tabelas.vendas_itens_();


                                    _vendas_itens.Itens = proximo_item;
                                    _vendas_itens.Venda = venda.cod_venda;
                                    // Product and variant codes are parsed as integers, so a
                                    // non-numeric code throws and its message becomes the returned
                                    // text.
                                    _vendas_itens.Cod_produto = Convert.ToInt32(item["codigo"].ToString());
                                    _vendas_itens.Cod_grade = Convert.ToInt32(item["cod_grad"].ToString());
                                    _vendas_itens.Grade = item["grade"].ToString();
                                    _vendas_itens.Ean = item["ean"].ToString();
                                    // The display name pads the code to five digits: code 42,
                                    // description Suco and grade 300ml give "(00042) - Suco -
                                    // 300ml".
                                    _vendas_itens.Descricao_produto = "(" + Convert.ToInt32(item["codigo"].ToString()).ToString("00000") + ") - " + item["descricao"].ToString() + " - " + item["grade"].ToString();
                                    _vendas_itens.Descricao_fiscal = item["descricao_fiscal"].ToString();
                                    _vendas_itens.Ncm = item["ncm"].ToString();
                                    _vendas_itens.Obs = venda.observacao;
                                    // The cost is vr_real when that is not zero, otherwise
                                    // vr_custo; vr_real 0 with vr_custo 4.20 stores 4.20.
                                    if (Convert.ToDouble(item["vr_real"].ToString()) == 0)
                                    {
                                        _vendas_itens.PRECO_CUSTO = Convert.ToDouble(item["vr_custo"].ToString());
                                    }
                                    else
                                    {
                                        _vendas_itens.PRECO_CUSTO = Convert.ToDouble(item["vr_real"].ToString());
                                    }
                                    _vendas_itens.Cfop = item["cfop_d"].ToString();
                                    _vendas_itens.Unidade = item["unidade"].ToString();
                                    _vendas_itens.cod_grupo = Convert.ToInt16(item["grupo"].ToString());
                                    // The quantity makes a round trip through two-decimal text in
                                    // the current culture, so 1.256 is stored as 1.26. Group
                                    // separators are accepted on the way back, so 1234.5 comes
                                    // back as 1234.5.
                                    double quantidade = Convert.ToDouble(String.IsNullOrEmpty(venda.quantidade_.ToString("N2")) ? "1" : venda.quantidade_.ToString("N2"));
                                    _vendas_itens.Quantidade = quantidade;
                                    _vendas_itens.icms_icmssn = item["icms_icmssn"].ToString();
                                    // The query's vr_vista is already the promotional price while
                                    // dt_promocao is today or later, so Valor and Total use
                                    // whichever price applies; 2 units at 7.50 give a total of
                                    // 15.00.
                                    double valor = Convert.ToDouble(item["vr_vista"].ToString());
                                    _vendas_itens.Valor = valor;
                                    _vendas_itens.Total = quantidade * valor;
                                    _vendas_itens.Desconto = 0;
                                    _vendas_itens.Frete = 0;
                                    _vendas_itens.Outros = 0; 
                                // The approximate tax is computed on the line total, quantity
                                // times price, and this task waits on the helper's task for it.
                                _vendas_itens.Vr_total_trib = vr_aprox_tribut(item["ncm"].ToString(), quantidade*valor).Result ;
                                    // The origin and the IPI, PIS and COFINS fields below are
                                    // zero. Only the ICMS CST is taken from the product.
                                    _vendas_itens.Icms_origem = 0;
                                    _vendas_itens.Icms_cst = Convert.ToInt32(item["cst_saida"].ToString());
                                    _vendas_itens.Icms_vr_base_calculo = 0;
                                    _vendas_itens.Icms_percentual = 0;
                                    _vendas_itens.Icms_valor = 0;
                                    _vendas_itens.Ipi_cst = 0;
                                    _vendas_itens.Ipi_vr_base_calculo = 0;
                                    _vendas_itens.Ipi_percentual = 0;
                                    _vendas_itens.Ipi_valor = 0;
                                    _vendas_itens.Pis_cst = 0;
                                    _vendas_itens.Pis_vr_base_calculo = 0;
                                    _vendas_itens.Pis_percentual = 0;
                                    _vendas_itens.Pis_valor = 0;
                                    _vendas_itens.Cofins_cst = 0;
                                    _vendas_itens.Cofins_vr_base_calculo = 0;
                                    _vendas_itens.Cofins_percentual = 0;
                                    _vendas_itens.Cofins_valor = 0;
                                    // Both weights scale with quantity: a pesol of 0.35 and 3
                                    // units store 1.05.
                                    _vendas_itens.Pesol = Convert.ToDouble(item["pesol"].ToString()) * quantidade;
                                    _vendas_itens.Pesob = Convert.ToDouble(item["pesob"].ToString()) * quantidade;
                                    _vendas_itens.tipo = Convert.ToInt16(item["flag_tipo"].ToString());
                                    _vendas_itens.vr_total_vnd = quantidade * valor;
                                    _vendas_itens.Nr_lote = "0";
                                    _vendas_itens.Quant_lote = 0;
                                    // Batch dates are fixed placeholders, read as 1 January 2010 in
                                    // dd/MM and MM/dd cultures and written as yyyy-MM-dd for SQL.
                                    _vendas_itens.Dt_fab = Convert.ToDateTime("01/01/2010");
                                    _vendas_itens.Dt_val = Convert.ToDateTime("01/01/2010");
                                    _vendas_itens.Cod_lote = 0;


                                    // Numbers are written in the invariant culture, with a dot as
                                    // the SQL decimal point whatever the device culture. The
                                    // department comes from this instance, not from the venda
                                    // argument, and impresso_pedido is always written as 2.
                                    string comanda = "INSERT INTO vendas_itens(" +
                                            "itens, venda, cod_produto,cod_grade,grade, ean, descricao_produto, descricao_fiscal," +
                                            "ncm, cfop, unidade, quantidade, valor, total, desconto, frete, outros, vr_total_trib," +
                                            "icms_origem, icms_cst, icms_vr_base_calculo,icms_percentual,   icms_valor, ipi_cst, " +
                                            "ipi_vr_base_calculo, ipi_percentual, ipi_valor, pis_cst, pis_vr_base_calculo, pis_percentual, pis_valor," +
                                            "cofins_cst, cofins_vr_base_calculo, cofins_percentual, cofins_valor, pesol, pesob," +
                                            "nr_lote, quant_lote, dt_fab, dt_val,cod_lote,obs,tipo, vr_total_vnd,PRECO_CUSTO,cod_grupo,tecnico,icms_icmssn, cod_departamento, impresso_pedido) " +
                                    "    VALUES (" + _vendas_itens.Itens + ", " + _vendas_itens.Venda + ", " + _vendas_itens.Cod_produto + ", " + _vendas_itens.Cod_grade + ",'" + texto_sql(_vendas_itens.Grade) + "','" + texto_sql(_vendas_itens.Ean) + "', '" + texto_sql(_vendas_itens.Descricao_produto) + "', '" + texto_sql(_vendas_itens.Descricao_fiscal) + "'," +
                                            "'" + texto_sql(_vendas_itens.Ncm) + "', '" + texto_sql(_vendas_itens.Cfop) + "', '" + texto_sql(_vendas_itens.Unidade) + "', " + _vendas_itens.Quantidade.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Valor.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Total.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Desconto.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Frete.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Outros.ToString(CultureInfo.InvariantCulture) + "," + _vendas_itens.Vr_total_trib.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Icms_origem + ", " + _vendas_itens.Icms_cst + ", " + _vendas_itens.Icms_vr_base_calculo.ToString(CultureInfo.InvariantCulture) + "," + _vendas_itens.Icms_percentual + ",  " + _vendas_itens.Icms_valor.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Ipi_cst + ", " + _vendas_itens.Ipi_vr_base_calculo.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Ipi_percentual + ", " + _vendas_itens.Ipi_valor.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Pis_cst + ", " + _vendas_itens.Pis_vr_base_calculo.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Pis_percentual + ", " + _vendas_itens.Pis_valor.ToString(CultureInfo.InvariantCulture) + "," + _vendas_itens.Cofins_cst + ", " + _vendas_itens.Cofins_vr_base_calculo.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Cofins_percentual + ", " + _vendas_itens.Cofins_valor.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Pesol.ToString(CultureInfo.InvariantCulture) + ", " + _vendas_itens.Pesob.ToString(CultureInfo.InvariantCulture) + ",'" + texto_sql(_vendas_itens.Nr_lote) + "', " + _vendas_itens.Quant_lote.ToString(CultureInfo.InvariantCulture) + ", '" + _vendas_itens.Dt_fab.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) + "', '" + _vendas_itens.Dt_val.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) + "'," + _vendas_itens.Cod_lote + ",'" + texto_sql(_vendas_itens.Obs) + "'," + _vendas_itens.tipo + "," + _vendas_itens.vr_total_vnd.ToString(CultureInfo.InvariantCulture) + "," + _vendas_itens.PRECO_CUSTO.ToString(CultureInfo.InvariantCulture) + "," + _vendas_itens.cod_grupo + "," + _vendas_itens.tecnico + ",'" + texto_sql(_vendas_itens.icms_icmssn) + "','" + cod_departamento + "',2);";

                                    // A null result counts as success; any other text is reported
                                    // together with the command that produced it.
                                    string resultado = conexao_postgres.excutar_script(comanda).Result;
                                    if (resultado != null)
                                    {
                                        ret = resultado + " > " + comanda;
                                    }
                                    else
                                    {
                                        ret = "Enviado com Sucesso!";
                                    }
                                }

                            }
                            catch (Exception e)
                            {
                                // Any exception leaves the loop at once, so rows after the failing
                                // one are not processed, and its message replaces whatever ret
                                // held before.
                                ret = e.Message;
                            }
                        }
                        else
                        {
                            ret = "Produto não localizado";
                        }
                    // ret is still null here when the check passed but the detail query returned
                    // no rows.
                    return ret;
                });
        }
    }
}
