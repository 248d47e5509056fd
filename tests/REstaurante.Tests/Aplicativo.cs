/*
 * Sets up each test of the app on one PostgreSQL server. Once per run it points local application
 * data at a temp folder and recreates the restaurante_testes database from schema.sql. Before each
 * test it empties that folder, writes the files holding the server address and database name,
 * pairs no Bluetooth printer and empties the tables. Helpers run SQL directly, start the app as
 * its launcher does and replay screen actions; Dispose quits the app.
 */
using System;
using System.Globalization;
using System.IO;
using Android.App;
using Npgsql;
using Xamarin.Forms.Platform.Android;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace REstaurante.Tests
{
    /// <summary>
    /// Each test: an empty device folder and database, then the app as its launcher starts it.
    /// </summary>
    public abstract class Aplicativo : IDisposable
    {
        const string Banco = "restaurante_testes";
        protected static readonly string Pasta = Path.Combine(Path.GetTempPath(), "restaurante-testes");
        protected Screen tela;

        static Aplicativo()
        {
            // On Linux this sets where LocalApplicationData points, so the properties file and
            // printer output land under Pasta.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Pasta);
            using (var servidor = Conexao("postgres"))
            {
                // with (force) ends sessions still connected, so the drop does not fail.
                new NpgsqlCommand("drop database if exists " + Banco + " with (force)", servidor).ExecuteNonQuery();
                new NpgsqlCommand("create database " + Banco, servidor).ExecuteNonQuery();
            }
            Sql(File.ReadAllText("schema.sql"));
        }

        protected Aplicativo()
        {
            if (Directory.Exists(Pasta))
                Directory.Delete(Pasta, true);
            Directory.CreateDirectory(Pasta);
            File.WriteAllText(Arquivo("ip.txt"), "127.0.0.1");
            File.WriteAllText(Arquivo("base.txt"), Banco);
            Environment.SetEnvironmentVariable("ANDROID_BLUETOOTH_PAIRED", "");
            // restart identity resets the sequences, so generated ids begin again at 1.
            Sql("truncate usuarios, mesas_abertas_fechada, vendas, vendas_itens, produtos, grade_produtos, ibpt restart identity");
        }

        static NpgsqlConnection Conexao(string banco)
        {
            var conexao = new NpgsqlConnection("Host=127.0.0.1;Port=5432;Username=postgres;Password=postgres;Pooling=false;Database=" + banco);
            conexao.Open();
            return conexao;
        }

        protected static string Arquivo(string nome) => Path.Combine(Pasta, nome);

        protected static void Sql(string sql)
        {
            using var banco = Conexao(Banco);
            new NpgsqlCommand(sql, banco).ExecuteNonQuery();
        }

        protected static string Valor(string sql)
        {
            using var banco = Conexao(Banco);
            // Invariant culture, so a numeric 12.5 comes back as "12.5" whatever culture the app
            // set.
            return Convert.ToString(new NpgsqlCommand(sql, banco).ExecuteScalar(), CultureInfo.InvariantCulture);
        }

        protected string Iniciar()
        {
            tela = Launcher.Start();
            return tela.Last;
        }

        /// <summary>Does each action in turn and returns what the last one printed.</summary>
        protected string Fazer(params string[] acoes)
        {
            string impresso = null;
            foreach (string acao in acoes)
                impresso = tela.Act(acao);
            return impresso;
        }

        /// <summary>Waiter 7 logs in, and the app shows paginaInicial.</summary>
        protected string Entrar()
        {
            Sql("insert into usuarios values (7, 'Carlos')");
            Iniciar();
            // xuser is matched against a StyleId or ClassId on the visible page.
            return Fazer("type xuser 7", "tap ENTRAR");
        }

        public void Dispose()
        {
            tela?.Act("quit");
        }
    }
}
