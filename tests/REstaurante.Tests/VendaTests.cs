/*
 * Sale tests. Each one seeds PostgreSQL tables with Sql, logs in with Entrar (the waiter then
 * recorded is 7) and drives the table, order, comanda, table-swap and waiter screens with Fazer.
 * It then reads rows back with Valor. Cardapio seeds one product with a single variant and a tax
 * rate. Mesa packs a table's status, sale, value and waiter into one pipe-separated string, so a
 * single assertion checks the whole row. The last test calls Vendas_.venda directly to check
 * product lookup, cost price and decimal quantities without the screens.
 */
using System.Globalization;
using System.IO;
using Xunit;

namespace REstaurante.Tests
{
    public class VendaTests : Aplicativo
    {
        /// <summary>Picanha (code 42), variant M at 10,50, cost 4, no vr_real; tax 10% + 18%.</summary>
        static void Cardapio()
        {
            // Weights 0.5 and 0.6 are per unit, so an order of 3 stores 1.500 and 1.800.
            // Departamento 3 reappears as cod_departamento on each item.
            Sql("insert into produtos (codigo, descricao, descricao_fiscal, obs_prod, grupo, departamento, ncm, cst_saida, icms_icmssn, cfop_d, pesol, pesob, flag_tipo) values ('42', 'Picanha', 'PICANHA', 'ao ponto', 2, 3, '02013000', 0, '102', '5102', 0.5, 0.6, 1)");
            // dt_promocao is yesterday, so the promotional price of 8 has lapsed and the price
            // offered is vr_vista 10,50. Because vr_real is 0, the cost stays at vr_custo 4.
            Sql("insert into grade_produtos (cod_produto, codigo_grade, unidade, ean, vr_custo, vr_real, vr_vista, vr_promocao, dt_promocao) values ('42', 'M', 'UN', '789', 4, 0, 10.5, 8, current_date - 1)");
            // The two IBPT rates add up to 28%, so a 31,50 item carries 31.50 × 0.28 = 8.82 of
            // tax.
            Sql("insert into ibpt values ('02013000', 10, 18)");
        }

        /// <summary>
        /// Columns are joined with || in PostgreSQL, so a null column makes the whole result null;
        /// this is why the table-swap test queries table 3 separately.
        /// </summary>
        static string Mesa(int numero) => Valor("select status || '|' || venda || '|' || valor || '|' || garcon from mesas_abertas_fechada where nr_mesa = " + numero);

        [Fact]
        public void Mesa_livre_abre_uma_venda_nova()
        {
            Sql("insert into mesas_abertas_fechada (nr_mesa) values (1), (2)");
            Entrar();

            // With no sale yet, the first one is sale 1.
            Assert.Contains("abas: [PRODUTOS] | COMANDA", Fazer("type xnmesa 2", "tap verifica.png"));
            // Opening free table 2 marks it O with sale 1, value 0 and the logged-in waiter 7, who
            // is also written as seller and waiter on the sale.
            Assert.Equal("O|1|0.00|7", Mesa(2));
            Assert.Equal("7|7", Valor("select cod_vendedor || '|' || garcon from vendas where venda = '1'"));
        }

        [Fact]
        public void Numero_de_mesa_que_nao_e_numero_mostra_o_erro()
        {
            Sql("insert into mesas_abertas_fechada (nr_mesa) values (1)");
            Entrar();

            string impresso = Fazer("type xnmesa abc", "tap verifica.png");
            // The parse failure appears as a plain alert rather than an ERRO: dump, and the user
            // stays on the home page.
            Assert.Contains("ALERTA : System.FormatException", impresso);
            Assert.DoesNotContain("ERRO:", impresso);
            Assert.Contains("== paginaInicial", impresso);
        }

        [Fact]
        public void Mesa_aguardando_acima_do_registrado_ou_ocupada()
        {
            // Values follow the column order read by Mesa: number, sale, status, value, waiter.
            // Status R means the table is awaiting payment.
            Sql("insert into mesas_abertas_fechada values (1, '0', 'R', 0, 0), (2, '55', 'O', 0, 7)");
            Sql("insert into vendas (venda) values ('55')");
            Entrar();

            Assert.Contains("ALERTA Aviso: Aguardando pagamento.", Fazer("type xnmesa 1", "tap verifica.png"));
            Assert.Contains("ALERTA Aviso: Numero da mesa informada está acima do registrado.", Fazer("type xnmesa 3", "tap verifica.png"));
            Fazer("type xnmesa 2", "tap verifica.png");
            Assert.Contains("xvenda: VENDA: 55", Fazer("tab COMANDA"));
            // Reopening occupied table 2 shows its existing sale 55 and adds no new row to vendas.
            Assert.Equal("1", Valor("select count(*) from vendas"));
        }

        [Fact]
        public void Produto_adicionado_grava_o_item_soma_a_mesa_e_imprime()
        {
            Cardapio();
            Sql("insert into mesas_abertas_fechada values (1, '55', 'O', 0, 7)");
            File.WriteAllText(Arquivo("impressora.txt"), "Cozinha");
            System.Environment.SetEnvironmentVariable("ANDROID_BLUETOOTH_PAIRED", "Caixa;Cozinha");
            Entrar();
            Fazer("type xnmesa 1", "tap verifica.png");

            // Selecting the product fills in its current price, 10,50, because the promotion has
            // lapsed.
            Assert.Contains("entry xvalor: 10,50", Fazer("select xlist 0"));
            Fazer("type xquantidade 3", "check xcheck", "type xedt sem sal");
            Assert.Contains("ALERTA Aviso: Item adicionado ao pedido.", Fazer("tap ADICIONAR"));

            // Traced from Cardapio with quantity 3: total 3 × 10,50 = 31,50, tax 8,82, weights 1.5
            // and 1.8, cost 4 and the note sem sal; the grade column holds the variant M.
            Assert.Equal("1|55|42|1|M|10.50|31.50|8.82|1.500|1.800|sem sal|4.00|3|3.000",
                Valor("select itens || '|' || venda || '|' || cod_produto || '|' || cod_grade || '|' || grade || '|' || valor || '|' || total || '|' || vr_total_trib || '|' || pesol || '|' || pesob || '|' || obs || '|' || preco_custo || '|' || cod_departamento || '|' || quantidade from vendas_itens"));
            Assert.Equal("O|55|31.50|7", Mesa(1));
            // With impressora.txt naming a paired printer, the kitchen ticket goes to that
            // printer's file with the table, product, quantity and note.
            Assert.Equal("MESA: 1\nPicanha\nQTD: 3\nsem sal\n", File.ReadAllText(Arquivo("bluetooth/Cozinha.txt")));

            // The promotional price holds while dt_promocao is today or later.
            Sql("update grade_produtos set dt_promocao = current_date");
            // Item 2 costs 8, which raises the table to 31,50 + 8 = 39,50.
            Fazer("select xlist 0", "tap ADICIONAR");
            Assert.Equal("8.00", Valor("select valor from vendas_itens where itens = 2"));
            Assert.Equal("O|55|39.50|7", Mesa(1));

            // Each query has closed its connection: only this one is open, once the server has seen
            // the others end.
            string outras = "select count(*) from pg_stat_activity where datname = current_database() and pid <> pg_backend_pid()";
            // The server drops finished sessions from pg_stat_activity only after a delay, so this
            // polls up to 50 times at 100 ms (about 5 seconds) before asserting.
            for (int i = 0; i < 50 && Valor(outras) != "0"; i++)
                System.Threading.Thread.Sleep(100);
            Assert.Equal("0", Valor(outras));
        }

        [Fact]
        public void Quantidade_vazia_adiciona_um_item_e_a_que_nao_e_numero_nenhum()
        {
            Cardapio();
            Sql("insert into mesas_abertas_fechada values (1, '55', 'O', 0, 7)");
            Entrar();
            Fazer("type xnmesa 1", "tap verifica.png", "select xlist 0");

            // A lone minus sign is a half-typed number. It sets the price field to 0,00 without an
            // error, and ADICIONAR then refuses it and writes nothing.
            string parcial = Fazer("type xquantidade -");
            Assert.DoesNotContain("ERRO:", parcial);
            Assert.Contains("entry xvalor: 0,00", parcial);
            Assert.Contains("ALERTA Aviso: Quantidade inválida.", Fazer("tap ADICIONAR"));
            Assert.Equal("0", Valor("select count(*) from vendas_itens"));

            // A note typed and then unticked is not sent.
            Fazer("check xcheck", "type xedt sem sal", "check xcheck", "type xquantidade");
            Assert.Contains("ALERTA Aviso: Item adicionado ao pedido.", Fazer("tap ADICIONAR"));
            // An empty quantity counts as 1, so the total equals the 10,50 price, and obs is empty
            // because the box was unticked.
            Assert.Equal("1.000|10.50|10.50|", Valor("select quantidade || '|' || valor || '|' || total || '|' || obs from vendas_itens"));
        }

        [Fact]
        public void Comanda_mostra_os_itens_e_os_totais_e_recarrega()
        {
            Cardapio();
            Sql("insert into mesas_abertas_fechada values (1, '55', 'O', 0, 7)");
            Entrar();
            Fazer("type xnmesa 1", "tap verifica.png", "select xlist 0", "type xquantidade 2", "tap ADICIONAR");
            // Going back and reopening table 1 means the comanda is loaded from the database with
            // the item just added.
            Fazer("back", "type xnmesa 1", "tap verifica.png");

            string comanda = Fazer("tab COMANDA");
            Assert.Contains("xmesa: MESA: 1\nxvenda: VENDA: 55\nVENDEDOR:\nxvendedor: Carlos", comanda);
            // Each line shows the code padded to five digits, the variant, the quantity, the unit
            // price and the total, all in pt-BR format.
            Assert.Contains("list xlist:\n  0: (00042) - Picanha - M | 2,000 | 10,50 | 21,00\n", comanda);
            Assert.Contains("xvalor: VALOR TOTAL: R$ 21\n", comanda);
            // The expected 10% figure is built with the same double arithmetic and pt-BR
            // formatting as the screen, not written as a literal.
            Assert.Contains("xvalor10: VALOR COM 10%: R$ " + (21 * 1.1).ToString(new CultureInfo("pt-BR")), comanda);

            Fazer("tab PRODUTOS", "select xlist 0", "tap ADICIONAR", "tab COMANDA");
            // The item added from PRODUTOS appears after refresh, following the first one in
            // insertion order.
            Assert.Contains("  0: (00042) - Picanha - M | 2,000 | 10,50 | 21,00\n  1: (00042) - Picanha - M | 1,000 | 10,50 | 10,50\nxvalor", Fazer("refresh xrefresh"));
        }

        [Fact]
        public void Troca_de_mesa_move_a_venda_e_recusa_os_erros()
        {
            Sql("insert into mesas_abertas_fechada values (1, '55', 'O', 31.5, 7), (2, '0', 'A', 0, 0), (3, '56', 'O', 12, 8)");
            Entrar();
            Fazer("tap TROCA DE MESA");

            // m1 is the origin and m2 the destination. Each case alone refuses the swap: an origin
            // without a sale, a destination with a sale, or a destination that is missing or
            // blank.
            Assert.Contains("ALERTA Erro: Mesa atual não está vinculada a nenhuma venda, portanto troca de mesa não foi realizada.", Fazer("type m1 2", "type m2 1", "tap Confirmar"));
            Assert.Contains("ALERTA Erro: Mesa destino está vinculada a uma venda, portanto troca de mesa não foi realizada.", Fazer("type m1 1", "type m2 3", "tap Confirmar"));
            // m1 keeps the 1 typed in the previous step, so only the destination changes here.
            Assert.Contains("ALERTA Erro: Mesa informada não existe.", Fazer("type m2 4", "tap Confirmar"));
            Assert.Contains("ALERTA Erro: Mesa informada não existe.", Fazer("type m2", "tap Confirmar"));
            Assert.Equal("O|55|31.50|7", Mesa(1));
            // Refused swaps leave both tables untouched.
            Assert.Equal("A|0|0.00|0", Mesa(2));

            Assert.Contains("ALERTA Aviso: Troca realizada com sucesso.", Fazer("type m2 2", "tap Confirmar"));
            Assert.Equal("A|0|0.00|0", Mesa(1));
            // A successful swap moves the status, sale, value and waiter to the destination and
            // resets the origin to free.
            Assert.Equal("O|55|31.50|7", Mesa(2));

            // A copy that fails (here a table with no value) leaves the origin with its sale.
            Sql("update mesas_abertas_fechada set valor = null where nr_mesa = 3");
            string falha = Fazer("tap TROCA DE MESA", "type m1 3", "type m2 1", "tap Confirmar");
            Assert.Contains("ALERTA Erro: ", falha);
            Assert.DoesNotContain("Troca realizada com sucesso.", falha);
            // Mesa would return null for table 3 because its valor is null, so this query leaves
            // valor out.
            Assert.Equal("O|56|8", Valor("select status || '|' || venda || '|' || garcon from mesas_abertas_fechada where nr_mesa = 3"));
            Assert.Equal("A|0|0.00|0", Mesa(1));
        }

        [Fact]
        public void Atendimento_lista_as_mesas_do_garcom_que_nao_estao_livres()
        {
            Sql("insert into mesas_abertas_fechada values (1, '55', 'O', 0, 7), (2, '56', 'R', 0, 7), (3, '57', 'O', 0, 8), (4, '0', 'A', 0, 7)");
            Entrar();

            // Only waiter 7's tables that are not free are listed: table 3 belongs to waiter 8 and
            // table 4 has status A.
            Assert.Contains("list lista_atende:\n  0: Mesa Nº  | 1\n  1: Mesa Nº  | 2\n\n", Fazer("tap ATENDIMENTO"));
        }

        [Fact]
        public void Acrescimos_somam_as_vendas_fechadas_hoje_pelo_garcom()
        {
            // Only sales 10 and 11 count: 12 is from yesterday, 13 belongs to waiter 8 and 14 has
            // status A.
            Sql("insert into vendas (venda, garcon, data, status_venda, vr_bruto, vr_outras_dispesas, vr_liquido) values " +
                "('10', 7, current_date, 'F', 100, 10, 110), ('11', 7, current_date, 'F', 50, 5, 55), ('12', 7, current_date - 1, 'F', 1, 1, 1), " +
                "('13', 8, current_date, 'F', 1, 1, 1), ('14', 7, current_date, 'A', 1, 1, 1)");
            Entrar();

            string acrescimos = Fazer("tap ACRESSIMOS GARÇOM");
            var real = new CultureInfo("pt-BR");
            Assert.Contains("xvendedor: Carlos", acrescimos);
            Assert.Contains("list xlist:\n  0: 10 | 100,00 | 10,00 | 110,00\n  1: 11 | 50,00 | 5,00 | 55,00\nTotais\n", acrescimos);
            // The totals are 100 + 50 = 150 gross, 10 + 5 = 15 extra and 110 + 55 = 165 net,
            // formatted as pt-BR currency.
            Assert.Contains("xvr_bruto: " + 150.0.ToString("C2", real) + "\nxacrescimo: " + 15.0.ToString("C2", real) + "\nxvr_liquido: " + 165.0.ToString("C2", real), acrescimos);
        }

        [Fact]
        public void Venda_recusa_produto_desconhecido_e_custa_pelo_vr_real()
        {
            Cardapio();
            Sql("update grade_produtos set vr_real = 5");
            Iniciar();

            // The test thread is the app's main loop now: wait on the sale as the app does.
#pragma warning disable xUnit1031
            Vendas_ desconhecido = new Vendas_(1) { cod_venda = 55, cod_produto = "99", cod_grade = "1", quantidade_ = 1 };
            // An unknown product code is refused with a message rather than an exception.
            Assert.Equal("Produto não localizado", desconhecido.venda(desconhecido).Result);
            Vendas_ outra_grade = new Vendas_(1) { cod_venda = 55, cod_produto = "42", cod_grade = "2", quantidade_ = 1 };
            // Grade code 2 finds no variant of product 42, while code 1 finds M, as the next call
            // shows.
            Assert.Equal("Produto não localizado", outra_grade.venda(outra_grade).Result);

            Vendas_ venda = new Vendas_(1) { cod_venda = 55, cod_produto = "42", cod_grade = "1", quantidade_ = 1 };
            Assert.Equal("Enviado com Sucesso!", venda.venda(venda).Result);
#pragma warning restore xUnit1031
            // With vr_real set to 5, the recorded cost is 5 rather than vr_custo 4.
            Assert.Equal("5.00", Valor("select preco_custo from vendas_itens"));

            // On a device whose culture writes a decimal point, 1.5 stays 1.5.
            CultureInfo.CurrentCulture = new CultureInfo("en-US");
#pragma warning disable xUnit1031
            Vendas_ meia = new Vendas_(1) { cod_venda = 56, cod_produto = "42", cod_grade = "1", quantidade_ = 1.5 };
            Assert.Equal("Enviado com Sucesso!", meia.venda(meia).Result);
#pragma warning restore xUnit1031
            // 1.5 × 10,50 = 15,75 and 1.5 × 0.5 = 0.750, so the quantity was not misread under the
            // en-US culture.
            Assert.Equal("1.500|15.75|0.750", Valor("select quantidade || '|' || total || '|' || pesol from vendas_itens where venda = 56"));
        }
    }
}
